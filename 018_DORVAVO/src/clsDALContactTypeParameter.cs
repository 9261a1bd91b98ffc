/*
 * Adds parameters for a contact type row to a caller's stored-procedure command, putting @lngPK
 * first only when the operation is Update. Both data columns are sent as 0 when null in the row,
 * so the procedure never receives NULL for them.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{	
	internal class clsDALContactTypeParameter
	{
		#region Set Stored Procedure Parameters
				
		// PARAMETERS, ADD PARAMETERS AND VALUES TO STORED PROCEDURE
		
		public bool SetParameter( ref SqlCommand rcmd, dstContactType.tblContactTypeRow vdrContactType, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation ) 
		{
			bool blnSuccess = true;
						
			try
			{
				if( venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update )
				{
				    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrContactType.lngPKContactType; 
				}
				
				// The column name given to IsNull must exist in the typed table, or the lookup
				// throws and the exception is rethrown to the caller.
				if( vdrContactType.IsNull("lngFKContact") )
				{
				    rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = vdrContactType.lngFKContact;
				}
				
				if( vdrContactType.IsNull("lngenmContactType") )
				{
				    rcmd.Parameters.Add("@lngenmContactType", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngenmContactType", System.Data.SqlDbType.Int).Value = vdrContactType.lngenmContactType;
				}

			}
#pragma warning disable 0168
			catch( SqlException SQLexc )
#pragma warning restore 0168
			{
				blnSuccess = false;
				throw;
			}
			catch( Exception Exc )
			{
				blnSuccess = false;
				throw;
			}
			
			return blnSuccess;
		}
		
		#endregion
	}
}
