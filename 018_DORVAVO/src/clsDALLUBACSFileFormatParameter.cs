/*
 * Fills a SQL command's parameters from one BACS file format lookup row before that command runs.
 * The caller passes the command by reference, and the parameters are added straight onto it. The
 * @lngPK key is added only when the operation is Update, so an Insert carries only the data
 * columns. A null column is sent as a fixed default, so every data parameter is always present.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    class clsDALLUBACSFileFormatParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUBACSFileFormat.lngPKLUBACSFileFormat;
                }
		
		      // A null sort order becomes 0 and a null flag becomes false. So a row with neither
		      // set sends @lngSortOrder = 0 and @blnModifiable = false.
		      if (!vdrLUBACSFileFormat.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUBACSFileFormat.lngSortOrder;
                }else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                
                if (!vdrLUBACSFileFormat.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUBACSFileFormat.blnModifiable;
                }else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                
                if (!vdrLUBACSFileFormat.IsNull("strBACSFileFormat"))
                {
                    rcmd.Parameters.Add("@strBACSFileFormat", SqlDbType.NVarChar).Value = vdrLUBACSFileFormat.strBACSFileFormat;
                }else
                {
                    // A null format name is sent as an empty string, not as a database null.
                    rcmd.Parameters.Add("@strBACSFileFormat", SqlDbType.NVarChar).Value = "";
                }


            }
            catch (SqlException sqlSQLE)
            {
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // This line is reached only when nothing was thrown, so the method always returns
            // true. A failure reaches the caller as the rethrown exception.
            return blnSuccess;
        }

    }
}
