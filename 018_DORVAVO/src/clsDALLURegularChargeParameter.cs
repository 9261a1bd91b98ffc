/*
 * Fills a caller's SQL command with one regular charge row's values so an insert or update
 * statement can run against it. Update adds the key parameter first. Every other column is checked
 * for null and replaced by a fixed default (empty string, false, 0 or 0.0), so no parameter is
 * left as DBNull. The command should come fresh, since parameters are appended rather than
 * replaced.
 */
#region

using System;
using System.Data.SqlClient;
using DORVAVO;

#endregion

namespace DORVAVO
{
    internal class clsDALLURegularChargeParameter
    {
        /// <summary>
        /// Returns true when all parameters are added. Any exception is rethrown, so a caller gets
        /// either true or the exception, never false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSucc = true;
            try
            {
                // An insert gets no @lngPK at all, so the insert statement must not require it.
                // Only Update identifies the row by its key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLURegularCharge.lngPKLURegularCharge;
                }
                if (vdrLURegularCharge.IsNull("strName"))
                {
                    rcmd.Parameters.Add("@strName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strName", System.Data.SqlDbType.NVarChar).Value = vdrLURegularCharge.strName;
                }
                if (vdrLURegularCharge.IsNull("blnDeletable"))
                {
                    rcmd.Parameters.Add("@blnDeletable", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDeletable", System.Data.SqlDbType.Bit).Value = vdrLURegularCharge.blnDeletable;
                }
                // A null amount goes out as 0.0, so once saved it can no longer be told apart from
                // a charge whose amount really is zero.
                if (vdrLURegularCharge.IsNull("dblAmount"))
                {
                    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = vdrLURegularCharge.dblAmount;
                }
                // The three enumeration columns travel as 32-bit ints. Null becomes 0, so whatever
                // the enumeration means by 0 is what a null column stores.
                if (vdrLURegularCharge.IsNull("lngenmAmountType"))
                {
                    rcmd.Parameters.Add("@lngenmAmountType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAmountType", System.Data.SqlDbType.Int).Value = vdrLURegularCharge.lngenmAmountType;
                }
                if (vdrLURegularCharge.IsNull("lngenmRegularChargeType"))
                {
                    rcmd.Parameters.Add("@lngenmRegularChargeType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRegularChargeType", System.Data.SqlDbType.Int).Value = vdrLURegularCharge.lngenmRegularChargeType;
                }
                if (vdrLURegularCharge.IsNull("lngenmRegularChargeSystemID"))
                {
                    rcmd.Parameters.Add("@lngenmRegularChargeSystemID", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRegularChargeSystemID", System.Data.SqlDbType.Int).Value = vdrLURegularCharge.lngenmRegularChargeSystemID;
                }
                // As with blnDeletable, a null flag is sent as false, which matches an explicit
                // false after saving.
                if (vdrLURegularCharge.IsNull("blnDiscountable"))
                {
                    rcmd.Parameters.Add("@blnDiscountable", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDiscountable", System.Data.SqlDbType.Bit).Value = vdrLURegularCharge.blnDiscountable;
                }
            }
            catch (SqlException e)
            {
                blnSucc = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSucc = false;
                throw e;
            }
            return blnSucc;
        }
    }
}
