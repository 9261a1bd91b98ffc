/*
 * Copies one bureau row's name, and for updates its key, into named parameters on a command the
 * caller built and runs afterward.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALBureauParameter
    {
        public bool SetParameter(
            ref SqlCommand rcmd
            , dstBureau.tblBureauRow vdrBureau            
            , clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnHasData = true;
            try
            {
                // Only an update gets @lngPK. For any other operation value the key is left out,
                // so the insert procedure receives just the name.
                if(venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value
                        = vdrBureau.lngPKBureau;
                }
                // A null name is sent as an empty NVarChar string rather than DBNull, so this
                // method never passes a null for @strBureauName.
                if(vdrBureau.IsNull("strBureauName"))
                {
                    rcmd.Parameters.Add("@strBureauName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                rcmd.Parameters.Add("@strBureauName", SqlDbType.NVarChar).Value
                    = vdrBureau.strBureauName;
                }
            }
            catch (SqlException exc)
            {
                blnHasData = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnHasData = false;
                throw exc;
            }
            // This method only returns true; every path that sets false goes on to rethrow.
            return blnHasData;
        }
    }
}
