/*
 * Copies one price-list row into the named parameters of a stored-procedure command supplied by
 * the caller, and turns null columns into fixed defaults so that no parameter is sent as DBNull.
 * Only Update adds @lngPK, so an insert command gets two parameters and an update command gets
 * three.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    #region Declarations - DataAccessLayer - PriceList
    internal class clsDALPriceListParameter
    {
        #region Methods - DataAccessLayer - PriceList - Parameter
        /// <summary>
        /// Returns true whenever it returns, because both catch blocks rethrow. Each call appends
        /// to rcmd.Parameters, so a second call on the same command adds every name again.
        /// </summary>
        public Boolean SetParameter(ref SqlCommand rcmd, dstPriceList.tblPriceListRow vdrPriceList, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnResult = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPriceList.lngPKPriceList;
                }

                // Reading the typed property of a null column throws, so the IsNull check must
                // come first; a null name is sent as an empty string.
                if (vdrPriceList.IsNull("strPriceList"))
                {
                    rcmd.Parameters.Add("@strPriceList", SqlDbType.NVarChar).Value = ""; 
                }
                else
                {
                    rcmd.Parameters.Add("@strPriceList", SqlDbType.NVarChar).Value = vdrPriceList.strPriceList; 
                }

                if (vdrPriceList.IsNull("blnSystemPriceList"))
                {
                    rcmd.Parameters.Add("@blnSystemPriceList", SqlDbType.Bit).Value = Convert.ToBoolean(0); 
                }
                else
                {
                    rcmd.Parameters.Add("@blnSystemPriceList", SqlDbType.Bit).Value = vdrPriceList.blnSystemPriceList; 
                }
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;

                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;

                throw Except;
            }

            return blnResult;
        }
        #endregion
    }
    #endregion
}
