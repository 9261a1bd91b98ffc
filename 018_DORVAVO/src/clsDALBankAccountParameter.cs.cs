/*
 * Copies the fields of a typed bank-account row into the named parameters of a stored-procedure
 * command. Each null column is replaced by a default: 0 for integer columns, an empty string for
 * text and false for the flag. The operation kind decides only whether the primary key is
 * included. The caller creates the command and sets its procedure name, then calls SetParameter
 * before executing it.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
    internal class clsDALBankAccountParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstBankAccount.tblBankAccountRow vdrBankAccount, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetValue = true;
            try
            {
                // Only Update sends @lngPK to pick the row; any other kind leaves the command with
                // no key parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrBankAccount.lngPKBankAccount;
                }
                // IsNull is checked first because reading a typed-row property whose column holds
                // DBNull throws StrongTypingException.
                if (vdrBankAccount.IsNull("lngFKLUBank") == true)
                {
                    // A null bank key is sent as 0, so the procedure receives 0 rather than NULL.
                    rcmd.Parameters.Add("@lngFKLUBank", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBank", SqlDbType.Int).Value = vdrBankAccount.lngFKLUBank;
                }
                if (vdrBankAccount.IsNull("strBankAccountNo") == true)
                {
                    // A null text column is sent as an empty string, so the database stores ""
                    // rather than NULL for it.
                    rcmd.Parameters.Add("@strBankAccountNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBankAccountNo", SqlDbType.NVarChar).Value = vdrBankAccount.strBankAccountNo;
                }
                if (vdrBankAccount.IsNull("strBankAccountName") == true)
                {
                    rcmd.Parameters.Add("@strBankAccountName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBankAccountName", SqlDbType.NVarChar).Value = vdrBankAccount.strBankAccountName;
                }
                if (vdrBankAccount.IsNull("strBSocRollNo") == true)
                {
                    rcmd.Parameters.Add("@strBSocRollNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBSocRollNo", SqlDbType.NVarChar).Value = vdrBankAccount.strBSocRollNo;
                }
                if (vdrBankAccount.IsNull("strBOBSAutopayNo") == true)
                {
                    rcmd.Parameters.Add("@strBOBSAutopayNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBOBSAutopayNo", SqlDbType.NVarChar).Value = vdrBankAccount.strBOBSAutopayNo;
                }
                if (vdrBankAccount.IsNull("blnBlank") == true)
                {
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = vdrBankAccount.blnBlank;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            // Without an exception the result is always true; any failure, such as a column name
            // missing from the table, is rethrown.
            return blnRetValue;
        }
    }
}
