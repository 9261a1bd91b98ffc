/*
 * Copies the fields of one bank lookup row into named parameters on a stored-procedure command
 * that the caller has already created and will run. Each column is tested with IsNull before its
 * typed property is read, because a typed dataset property throws when its value is DBNull. A null
 * is sent as a fixed default instead (0, false or an empty string), so these parameters never
 * carry DBNull. The key parameter is added only in Update mode.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	class clsDALLUBankParameter
		{
 		       public bool SetParameter(ref SqlCommand rcmd,dstLUBank.tblLUBankRow vdrLUBank,clsEnum.enmSQLOperation venmSQLOperation) 
                  {
	 			       bool blnOutcome = true;
				       try 
				       {
			                // Only Update adds @lngPK, taken from lngPKLUBank; for Insert or any
			                // other operation the command carries just the data columns.
			                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
					        {
					             rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value=  vdrLUBank.lngPKLUBank;
					        }
 
			                // A missing sort order is sent as 0, so the procedure cannot tell a
			                // row with no sort order from one sorted at 0.
			                if (vdrLUBank.IsNull("lngSortOrder"))
			                {
					             rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value=  0;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value=  vdrLUBank.lngSortOrder;
			                }
			                // A null flag becomes false, the same as an explicit false.
			                if (vdrLUBank.IsNull("blnModifiable"))
			                {
					             rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value=  false;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value=  vdrLUBank.blnModifiable;
			                }
			                if (vdrLUBank.IsNull("strBankName"))
			                {
					             rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strBankName", System.Data.SqlDbType.NVarChar).Value=  vdrLUBank.strBankName;
			                }
			                if (vdrLUBank.IsNull("strBankSortCode"))
			                {
					             rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strBankSortCode", System.Data.SqlDbType.NVarChar).Value=  vdrLUBank.strBankSortCode;
			                }
			                if (vdrLUBank.IsNull("strBankBranch"))
			                {
					             rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strBankBranch", System.Data.SqlDbType.NVarChar).Value=  vdrLUBank.strBankBranch;
			                }
				       }
               
				       catch (SqlException Exc) 
				       {
                            blnOutcome = false;
				            // Exceptions are rethrown, so a failure reaches the caller as an
				            // exception and the method returns true whenever it returns normally.
				            throw Exc;
				       }
				       catch (Exception Exc) 
				       {
                            blnOutcome = false;
					        throw Exc;
				       }
	 			       return blnOutcome;
                  }
 		}
}
