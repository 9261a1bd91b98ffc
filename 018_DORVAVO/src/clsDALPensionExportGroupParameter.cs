/*
 * Fills a caller's SQL command with the row-group name and row order of one pension export group
 * row, sending "" and 0 in place of null columns, and adds the group's key as @lngPK only for an
 * Update.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPensionExportGroupParameter
    {
        /// <summary>
        /// Works on rcmd in place and returns true whenever it completes; any exception is rethrown
        /// to the caller.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRowFound = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExportGroup.lngPKPensionExportGroup;
                if (vdrPensionExportGroup.IsNull("strRowGroup"))
                    rcmd.Parameters.Add("@strRowGroup", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strRowGroup", SqlDbType.NVarChar).Value = vdrPensionExportGroup.strRowGroup;
                // A null lngRowOrder is sent as 0, so a stored 0 and a null order reach the
                // database as the same value.
                if (vdrPensionExportGroup.IsNull("lngRowOrder"))
                    rcmd.Parameters.Add("@lngRowOrder", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngRowOrder", SqlDbType.Int).Value = vdrPensionExportGroup.lngRowOrder;
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }
    }
}
