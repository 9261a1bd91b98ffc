/*
 * Fills a caller's SqlCommand with one named parameter per column of an AEO deduction lookup row.
 * The caller has already named the insert or update stored procedure and will run it. Columns are
 * appended in order, and nulls are replaced by defaults rather than sent as NULL.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	#region Class Description
       //
       //	TableName: tblLUAEODeduction
	#endregion
	
	internal class clsDALLUAEODeductionParameter
	{
		#region Methods

		#region SetParameter
		/// <summary>
		/// This method is used to set the parameter of the tblLUAEODeduction table
		/// </summary>
		/// <param name="rcmd">A reference to a SqlCommand object</param>
		/// <param name="vdrLUAEODeduction">The row that 
		///  holds the tblLUAEODeduction column values</param>
		public bool SetParameter(
			ref SqlCommand rcmd,
			dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, 
			clsEnum.enmSQLOperation venmSQLOperation)
		{
			#region Initializations
			bool pblnResult = true;
			#endregion
			#region Execution Code
			try
			{
				// The key comes from lngPKLUAEODeduction and is added only for Update. Inserts
				// carry just the data columns.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value =	vdrLUAEODeduction.lngPKLUAEODeduction;
				}
			
			
				// IsNull must run first, because reading a typed-row property on a DBNull column
				// throws. A null pay frequency is sent as an empty string.
				if  ( vdrLUAEODeduction.IsNull("strPayFrequency"))
				{
					rcmd.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = vdrLUAEODeduction.strPayFrequency;
				}
				
				// The three earnings and amount columns go out as SqlDbType.Float, which maps to
				// .NET double; hence the 0d default. Once sent, a null lower or upper earnings
				// value is indistinguishable from an entered 0.
				if  ( vdrLUAEODeduction.IsNull("dblLowerEarnings"))
				{
					rcmd.Parameters.Add("@dblLowerEarnings", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblLowerEarnings", SqlDbType.Float).Value = vdrLUAEODeduction.dblLowerEarnings;
				}
				
				if  ( vdrLUAEODeduction.IsNull("dblUpperEarnings"))
				{
					rcmd.Parameters.Add("@dblUpperEarnings", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblUpperEarnings", SqlDbType.Float).Value = vdrLUAEODeduction.dblUpperEarnings;
				}
				
				if  ( vdrLUAEODeduction.IsNull("dblDeductionAmount"))
				{
					rcmd.Parameters.Add("@dblDeductionAmount", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblDeductionAmount", SqlDbType.Float).Value = vdrLUAEODeduction.dblDeductionAmount;
				}
				
				// The percentage and type columns are whole numbers sent as Int. A null becomes 0,
				// the same as an explicit 0 percent.
				if  ( vdrLUAEODeduction.IsNull("lngDeductionPercentage"))
				{
					rcmd.Parameters.Add("@lngDeductionPercentage", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngDeductionPercentage", SqlDbType.Int).Value = vdrLUAEODeduction.lngDeductionPercentage;
				}
				
				if  ( vdrLUAEODeduction.IsNull("lngRemainderPercentage"))
				{
					rcmd.Parameters.Add("@lngRemainderPercentage", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngRemainderPercentage", SqlDbType.Int).Value = vdrLUAEODeduction.lngRemainderPercentage;
				}
				
				if  ( vdrLUAEODeduction.IsNull("lngAEOType"))
				{
					rcmd.Parameters.Add("@lngAEOType", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngAEOType", SqlDbType.Int).Value = vdrLUAEODeduction.lngAEOType;
				}
				
			}
			
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			// Always true when reached. Errors come back only as rethrown exceptions, never as
			// false.
			return pblnResult;
			#endregion
		}
		#endregion

		#endregion
	}
}
