using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Sets parameters into SqlCommand objects for clsDALLUVPDBName
    /// </summary>
    class clsDALLUVPDBNameParameter
    {
        #region Public Methods
        /// <summary>
        /// Sets parameters for the command for the LUVPDBName dataset table (tblLUVPDBName)
        /// </summary>
        /// <param name="rcmd">Command object to fill with parameters</param>
        /// <param name="vdrLUVPDBName">LUVPDBName row to set parameters from</param>
        /// <param name="venmSQLOperation">Current SQL operation for parameters</param>
        /// <returns>True if no exception filling parameters, otherwise false</returns>
        public bool SetParameter(ref SqlCommand rcmd, dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag only ever reaches the caller as true. Any failure is rethrown, so callers
            // must handle exceptions rather than test for false.
            bool blnReturn = true;

            try
            {
                //Update specific parameter
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates carry the key, so the insert command text must not reference
                    // @lngPK. The key is read without an IsNull check, so an update needs a key in
                    // the row.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUVPDBName.lngPKLUVPDBName;
                }

                //Add remaining parameters for update and insert commands
                //------------------------- SET PARAMATERS -------------------------------
                if (vdrLUVPDBName.IsNull("lngSortOrder"))
                {
                    // IsNull is tested first because the typed row property throws on a null
                    // column. A null sort order is stored as 0, just like an explicit 0.
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUVPDBName.lngSortOrder;
                }
                if (vdrLUVPDBName.IsNull("blnModifiable"))
                {
                    // A null flag is sent as false.
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUVPDBName.blnModifiable;
                }
                if (vdrLUVPDBName.IsNull("strVPDBName"))
                {
                    // A null name is stored as an empty string, so reading it back gives "" rather
                    // than null.
                    rcmd.Parameters.Add("@strVPDBName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVPDBName", SqlDbType.NVarChar).Value = vdrLUVPDBName.strVPDBName;
                }
                //------------------------------------------------------------------------
            }
            catch (SqlException sqe)
            {
                blnReturn = false;
                throw sqe;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        #endregion Public Methods

    }
}
