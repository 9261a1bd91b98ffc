/*
 * Adds the stored-procedure parameters for a TaxDistrict row to the caller's SqlCommand: @lngPK
 * only when the operation is Update, then @strTaxDistrict and @strDescription as NVarChar. Null
 * columns are sent as empty strings, not as database nulls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstTaxDistrict;

namespace DORVAVO
{
    class clsDALTaxDistrictParameter
    {
        /// <summary>
        /// blnSuccess is set to false only inside catch blocks that rethrow, so any return from
        /// this method is true.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, tblTaxDistrictRow vdrTaxDistrict, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTaxDistrict.lngPKTaxDistrict;
                }
                // IsNull is tested first because reading a typed-dataset column property whose
                // value is DBNull throws StrongTypingException.
                if (vdrTaxDistrict.IsNull("strTaxDistrict"))
                {
                    rcmd.Parameters.Add("@strTaxDistrict", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxDistrict", SqlDbType.NVarChar).Value = vdrTaxDistrict.strTaxDistrict;
                }
                if (vdrTaxDistrict.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrTaxDistrict.strDescription;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
    }
}
