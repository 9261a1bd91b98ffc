/*
 * Builds the parameters for a title lookup row onto a SQL command passed in by reference. An
 * Update adds @lngPK from the row's key, and an Insert starts straight with the data columns. Each
 * of the four data columns is checked for null, and any null one gets a default of 0, false or an
 * empty string. That way the command always has the same set of data parameters.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
    class clsDALLUTitleParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUTitle.tblLUTitleRow vdrLUTitle, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUTitle.lngPKLUTitle;
                }
		
		      // When the sort order is null it is replaced by 0, so the parameter is always added.
		      if (!vdrLUTitle.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUTitle.lngSortOrder;
                }else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                
                if (!vdrLUTitle.IsNull("blnModifiable"))
                {
                    // A stored flag is passed through as-is, and a null one falls back to false
                    // below.
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUTitle.blnModifiable;
                }else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                
                if (!vdrLUTitle.IsNull("strTitle"))
                {
                    rcmd.Parameters.Add("@strTitle", SqlDbType.NVarChar).Value = vdrLUTitle.strTitle;
                }else
                {
                    // A null title becomes an empty string.
                    rcmd.Parameters.Add("@strTitle", SqlDbType.NVarChar).Value = "";
                }
                
                // Gender is sent as an integer. A null gender is sent as 0, so for a row with a
                // null gender and title "X", @lngGender = 0 and @strTitle = "X".
                if (!vdrLUTitle.IsNull("lngGender"))
                {
                    rcmd.Parameters.Add("@lngGender", SqlDbType.Int).Value = vdrLUTitle.lngGender;
                }else
                {
                    rcmd.Parameters.Add("@lngGender", SqlDbType.Int).Value = 0;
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

            // This is reached only without an exception, so the value returned is always true.
            return blnSuccess;
        }

    }
}
