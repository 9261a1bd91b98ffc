/*
 * Copies the fields of one price list band row into stored procedure parameters on a command the
 * caller supplies, for an insert or an update. Each nullable column is replaced by a neutral
 * default (0, false, an empty string or 0.0), so the procedure never receives DBNull. The key
 * parameter @lngPK is added only for updates.
 */
using System;
using System.Data.SqlClient;
using GalneRen;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPriceListBandParameter
    {
        /// <summary>
        /// Parameters are appended to any already on rcmd, and nothing is cleared first. The method
        /// returns true whenever no exception is raised.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPriceListBand.tblPriceListBandRow vdrPriceListBand, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnOpSucceed = true;

            try
            {
                // Insert leaves out @lngPK, so the insert procedure must not require it. Any
                // operation other than Update is handled the same way as Insert.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPriceListBand.lngPKPriceListBand;
                }

                #region FKs
                // IsNull looks the column up by its name string. Renaming the column in the typed
                // dataset without updating this string raises an exception at run time, which is
                // then rethrown. A null foreign key is sent as 0.
                if (vdrPriceListBand.IsNull("lngFKPriceList"))
                {
                    rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = vdrPriceListBand.lngFKPriceList;
                }
                #endregion

                //Data
                //lngFrom
                if (vdrPriceListBand.IsNull("lngFrom"))
                {
                    rcmd.Parameters.Add("@lngFrom", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFrom", SqlDbType.Int).Value = vdrPriceListBand.lngFrom;
                }
                //lngTo
                if (vdrPriceListBand.IsNull("lngTo"))
                {
                    // A null upper bound becomes 0, which the procedure cannot tell apart from a
                    // stored 0. For example, a band with lngFrom 10 and a null lngTo is sent as 10
                    // to 0.
                    rcmd.Parameters.Add("@lngTo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTo", SqlDbType.Int).Value = vdrPriceListBand.lngTo;
                }
                //blnUnlimited
                if (vdrPriceListBand.IsNull("blnUnlimited"))
                {
                    rcmd.Parameters.Add("@blnUnlimited", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUnlimited", SqlDbType.Bit).Value = vdrPriceListBand.blnUnlimited;
                }
                //strBandName
                if (vdrPriceListBand.IsNull("strBandName"))
                {
                    rcmd.Parameters.Add("@strBandName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBandName", SqlDbType.NVarChar).Value = vdrPriceListBand.strBandName;
                }
                //dblValue
                if (vdrPriceListBand.IsNull("dblValue"))
                {
                    // The 0d literal keeps the boxed value a double, to match SqlDbType.Float.
                    rcmd.Parameters.Add("@dblValue", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue", SqlDbType.Float).Value = vdrPriceListBand.dblValue;
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }
    }
}
