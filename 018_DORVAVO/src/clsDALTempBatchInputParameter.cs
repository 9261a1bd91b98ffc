/*
 * Adds the stored-procedure parameters for a temporary batch input row to a caller-built
 * SqlCommand, for inserts and updates. Each column is checked with IsNull before its typed value
 * is read. A null is replaced by a default: 0 for Int, 0d for Float, an empty string for NVarChar,
 * false for Bit, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the created date. Parameter
 * names are the column names with an @ prefix, and the method returns true or rethrows whatever
 * was thrown.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALTempBatchInputParameter
    {

        #region Public Instance Methods ("SetParameter" One only)
        #region SetParameter
        public bool SetParameter(ref SqlCommand rcmd,
        dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput,
        clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnIsSuccessful = true;
            try
            {

                // Only updates get @lngPK, taken from lngPKTempBatchInput and added ahead of the
                // column parameters.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK",
                        System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngPKTempBatchInput;
                }

                // IsNull takes the column name as a string. A name that doesn't exist in the table
                // throws instead of being treated as null.
                if (vdrTempBatchInput.IsNull("lngFKEmployee")) { rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngFKEmployee; }

                if (vdrTempBatchInput.IsNull("lngFKAdditionDeduction")) { rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngFKAdditionDeduction; }

                if (vdrTempBatchInput.IsNull("lngBatchExtraInputType")) { rcmd.Parameters.Add("@lngBatchExtraInputType", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngBatchExtraInputType", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngBatchExtraInputType; }

                if (vdrTempBatchInput.IsNull("lngBatchCode")) { rcmd.Parameters.Add("@lngBatchCode", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngBatchCode", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngBatchCode; }

                if (vdrTempBatchInput.IsNull("lngSequenceNumber")) { rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngSequenceNumber; }

                // Hours and amount are sent as SQL Float, matching the row's double properties. A
                // null amount is stored as 0, so "no amount" and "zero amount" end up the same.
                if (vdrTempBatchInput.IsNull("dblHours")) { rcmd.Parameters.Add("@dblHours", System.Data.SqlDbType.Float).Value = 0d; }
                else { rcmd.Parameters.Add("@dblHours", System.Data.SqlDbType.Float).Value = vdrTempBatchInput.dblHours; }

                if (vdrTempBatchInput.IsNull("dblAmount")) { rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = 0d; }
                else { rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = vdrTempBatchInput.dblAmount; }

                if (vdrTempBatchInput.IsNull("lngFKCompany")) { rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0; }
                else { rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrTempBatchInput.lngFKCompany; }

                if (vdrTempBatchInput.IsNull("strValue")) { rcmd.Parameters.Add("@strValue", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strValue", System.Data.SqlDbType.NVarChar).Value = vdrTempBatchInput.strValue; }

                // A null flag is sent as false, so an unset file-import flag reads back as not
                // imported.
                if (vdrTempBatchInput.IsNull("blnFileImport")) { rcmd.Parameters.Add("@blnFileImport", System.Data.SqlDbType.Bit).Value = false; }
                else { rcmd.Parameters.Add("@blnFileImport", System.Data.SqlDbType.Bit).Value = vdrTempBatchInput.blnFileImport; }

                // A missing creation date becomes the shared default DateTime, not the current
                // time.
                if (vdrTempBatchInput.IsNull("dtmCreatedDate")) { rcmd.Parameters.Add("@dtmCreatedDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE; }
                else { rcmd.Parameters.Add("@dtmCreatedDate", System.Data.SqlDbType.DateTime).Value = vdrTempBatchInput.dtmCreatedDate; }

                // A null processed flag is sent as false, so such rows look unprocessed to
                // anything that filters on this column.
                if (vdrTempBatchInput.IsNull("blnProcessed")) { rcmd.Parameters.Add("@blnProcessed", System.Data.SqlDbType.Bit).Value = false; }
                else { rcmd.Parameters.Add("@blnProcessed", System.Data.SqlDbType.Bit).Value = vdrTempBatchInput.blnProcessed; }

                if (vdrTempBatchInput.IsNull("strVarName")) { rcmd.Parameters.Add("@strVarName", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strVarName", System.Data.SqlDbType.NVarChar).Value = vdrTempBatchInput.strVarName; }

                if (vdrTempBatchInput.IsNull("strShortCode")) { rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = ""; }
                else { rcmd.Parameters.Add("@strShortCode", System.Data.SqlDbType.NVarChar).Value = vdrTempBatchInput.strShortCode; }

            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnIsSuccessful = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnIsSuccessful = false;
                throw ex;
            }
            // Both catch blocks rethrow, so a caller only ever sees true here.
            return blnIsSuccessful;
        }
        #endregion
        #endregion
    }
}
