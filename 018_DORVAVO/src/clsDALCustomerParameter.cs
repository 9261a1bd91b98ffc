/*
 * Maps a typed customer row onto the parameters of the customer insert or update procedure. For
 * Update it first adds @lngPK from the row's key. Then, for each column in turn, it adds one
 * parameter, with a fixed substitute when the column is null: an empty string for text and 0 for
 * lngFKCompany. With CommandType.StoredProcedure, parameters are matched by name, so their order
 * does not matter, but every name must exist in the procedure.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALCustomerParameter
    {
        #region Public Methods

        /// <summary>
        /// Adds to the caller's command's Parameters collection. Calling it twice on one command
        /// adds each name twice, and SQL Server then rejects the call. When it returns, it returns
        /// true; any exception propagates.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucceed = true;

            try
            {
                // Only Update adds @lngPK; any other enmSQLOperation value, such as Insert, goes
                // without it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // primary key - for update only
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCustomer.lngPKCustomer;
                }

                // strCustomerCode
                if (vdrCustomer.IsNull("strCustomerCode"))
                {
                    // Null is checked before the typed property is read, since that property
                    // throws on DBNull. A null code becomes an empty string, so a missing code and
                    // a blank one look the same to the database.
                    rcmd.Parameters.Add("@strCustomerCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCustomerCode", System.Data.SqlDbType.NVarChar).Value = vdrCustomer.strCustomerCode;
                }

                // strCustomerName
                if (vdrCustomer.IsNull("strCustomerName"))
                {
                    rcmd.Parameters.Add("@strCustomerName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // Like the code, the name goes as NVarChar and so keeps Unicode characters.
                    rcmd.Parameters.Add("@strCustomerName", System.Data.SqlDbType.NVarChar).Value = vdrCustomer.strCustomerName;
                }
        
                // strAddress1
                if (vdrCustomer.IsNull("strAddress1")) 
                {
                    // Address lines, post code, purchase order number and special terms go as
                    // VarChar, not NVarChar, so their text is sent as non-Unicode.
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strAddress1;
                }

                // strAddress2
                if (vdrCustomer.IsNull("strAddress2")) 
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strAddress2;
                }

                // strAddress3
                if (vdrCustomer.IsNull("strAddress3")) 
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strAddress3;
                }

                // strAddress4
                if (vdrCustomer.IsNull("strAddress4")) 
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strAddress4;
                }
                
                // strPostCode
                if (vdrCustomer.IsNull("strPostCode"))
                {
                    rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strPostCode;
                }

                // strPurchaseOrderNumber
                if (vdrCustomer.IsNull("strPurchaseOrderNumber"))
                {
                    rcmd.Parameters.Add("@strPurchaseOrderNumber", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPurchaseOrderNumber", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strPurchaseOrderNumber;
                }

                // strSpecialTerms
                if (vdrCustomer.IsNull("strSpecialTerms")) 
                {
                    rcmd.Parameters.Add("@strSpecialTerms", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSpecialTerms", System.Data.SqlDbType.VarChar).Value = vdrCustomer.strSpecialTerms;
                }

                // lngFKCompany
                if (vdrCustomer.IsNull("lngFKCompany")) 
                {
                    // A null company key is sent as 0, an ordinary integer, not NULL. Example: a
                    // row with lngFKCompany 12 sends 12, and a row with DBNull there sends 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCustomer.lngFKCompany;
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

            return blnSucceed;
        }

        #endregion
    }
}
