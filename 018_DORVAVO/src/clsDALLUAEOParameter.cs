/*
 * Copies the fields of one LUAEO row into a stored-procedure command as named parameters for an
 * insert or update. The key goes in as @lngPK only for Update. Each other column is tested with
 * IsNull first and sent as a default when null (0, an empty string or false), because reading a
 * null column through the typed row property throws StrongTypingException. The database therefore
 * never receives NULL for these columns, and a null cannot be told apart from a real 0, empty text
 * or false. Exceptions are rethrown, so the method returns true whenever it returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary> 
    /// Summary description for clsDALLUAEOParameter</summary> 
    internal class clsDALLUAEOParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUAEO.tblLUAEORow vdrLUAEO, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Result = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
				    rcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vdrLUAEO.lngPKLUAEO;
                }
                // IsNull looks columns up by name, so the string must match the dataset column
                // name exactly; a wrong name throws ArgumentException.
                if (vdrLUAEO.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUAEO.lngSortOrder;
                    }
                if (vdrLUAEO.IsNull("lngFKLUAEOIssuingBody"))
                {
                    rcmd.Parameters.Add("@lngFKLUAEOIssuingBody", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngFKLUAEOIssuingBody", SqlDbType.Int).Value = vdrLUAEO.lngFKLUAEOIssuingBody;
                    }
                if (vdrLUAEO.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrLUAEO.strDescription;
                    }
                if (vdrLUAEO.IsNull("blnCFDeficit"))
                {
                    rcmd.Parameters.Add("@blnCFDeficit", SqlDbType.Bit).Value = false;
                }
                else
                {
                         rcmd.Parameters.Add("@blnCFDeficit", SqlDbType.Bit).Value = vdrLUAEO.blnCFDeficit;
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
