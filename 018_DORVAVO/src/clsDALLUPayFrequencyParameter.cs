/*
 * Fills a stored-procedure SqlCommand with the parameters for one pay frequency lookup row. Null
 * columns become fixed defaults: 0 for integers, false for the bit flag and an empty string for
 * text. No parameter therefore carries DBNull, and @lngPK is added only for updates. Any exception
 * is rethrown, so the method returns true or throws.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds parameter for tblLUPayFrequency table
    /// </summary>
    internal class clsDALLUPayFrequencyParameter
    {
        /// <summary>
        /// Sets all the dataparameters and returns the command
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrLUPayFrequency"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public bool SetParameter(ref SqlCommand rcmd, dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSetOK = true;

            try
            {
                // Only updates identify the row through @lngPK, read without an IsNull check;
                // inserts omit it.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLUPayFrequency.lngPKLUPayFrequency;
                }

                if (vdrLUPayFrequency.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = vdrLUPayFrequency.lngSortOrder;
                }

                if (vdrLUPayFrequency.IsNull("blnModifiable"))
                {
                    // A null flag is sent as false, the same value as an explicit false.
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {

                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = vdrLUPayFrequency.blnModifiable;
                }

                if (vdrLUPayFrequency.IsNull("strPayFrequency"))
                {
                    // NVarChar with no size lets SqlClient size the parameter from the string, so
                    // a null name goes out as an empty string of length 0.
                    rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {

                    rcmd.Parameters.Add("@strPayFrequency", System.Data.SqlDbType.NVarChar).Value = vdrLUPayFrequency.strPayFrequency;
                }

                if (vdrLUPayFrequency.IsNull("lngenm"))
                {
                    rcmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {

                    rcmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = vdrLUPayFrequency.lngenm;
                }
            }
            catch (SqlException exception)
            {
                blnSetOK = false;

                throw exception;
            }
            catch (Exception exception)
            {
                blnSetOK = false;

                throw exception;
            }

            return blnSetOK;
        }
    }
}
