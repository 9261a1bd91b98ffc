/*
 * Adds the parameters for inserting or updating one activity group row to a stored-procedure
 * command. For Update the row's key is added first as @lngPK; for Insert it is left out. The name
 * and description go in as NVarChar, with an empty string standing in for a null column, so the
 * typed property, which throws on DBNull, is never read for that column. Any exception is
 * rethrown, so a returned value is always true.
 */
using System;
using System.Data;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary> 
    /// Summary description for clsDALLUActivityGroupParameter</summary> 
    internal class clsDALLUActivityGroupParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Result = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
				    rcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vdrLUActivityGroup.lngPKLUActivityGroup;
                }
                if (vdrLUActivityGroup.IsNull("strActivityGroupName"))
                {
                    // No size is set, so SqlClient sizes the NVarChar parameter from the string it
                    // holds.
                    rcmd.Parameters.Add("@strActivityGroupName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strActivityGroupName", SqlDbType.NVarChar).Value = vdrLUActivityGroup.strActivityGroupName;
                    }
                if (vdrLUActivityGroup.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrLUActivityGroup.strDescription;
                    }
                    
            }
            catch (SqlException Ex)
            {
                bln_Result = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                bln_Result = false;
                throw Ex;
            }

            return bln_Result;
            
        }
    }
}
