/*
 * Appends one named parameter per general ledger column to a SqlCommand that the caller supplies
 * and later runs against a stored procedure. Parameters are only added, never replaced. A null
 * column is sent as a fixed default rather than as NULL.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;




namespace DORVAVO
{
	#region Class Description
       //
       //	TableName: tblGeneralLedger
	#endregion
	
	class clsDALGeneralLedgerParameter
	{
		#region Methods

		#region SetParameter
		/// <summary>
		/// This method is used to set the parameter of the tblGeneralLedger table
		/// </summary>
		/// <param name="rcmd">A reference to a SqlCommand object</param>
		/// <param name="vdrGeneralLedger">The row that 
		///  holds the tblGeneralLedger column values</param>
		public bool SetParameter(
			ref SqlCommand rcmd,
			dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, 
			clsEnum.enmSQLOperation venmSQLOperation)
		{
			#region Initializations
			bool pblnResult = true;
			#endregion
			#region Execution Code
			try
			{
				// @lngPK is added only for Update. Every other operation value, Insert included,
				// sends no key parameter.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value =	vdrGeneralLedger.lngPKGeneralLedger;
				}
			
			
				// IsNull is checked before the typed property is read, because a typed-row
				// property throws when its column is DBNull. A null becomes 0, an empty string or
				// false, so the procedure cannot tell it from a real value.
				if  ( vdrGeneralLedger.IsNull("lngFKCompany"))
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrGeneralLedger.lngFKCompany;
				}
				
				if  ( vdrGeneralLedger.IsNull("strGLCode"))
				{
					rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = vdrGeneralLedger.strGLCode;
				}
				
				if  ( vdrGeneralLedger.IsNull("blnModifiable"))
				{
					rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrGeneralLedger.blnModifiable;
				}
				
				if  ( vdrGeneralLedger.IsNull("strGLDescription"))
				{
					rcmd.Parameters.Add("@strGLDescription", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGLDescription", SqlDbType.NVarChar).Value = vdrGeneralLedger.strGLDescription;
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
			// Reached only without an exception, so this always returns true. Failures reach the
			// caller as the rethrown exception.
			return pblnResult;
			#endregion
		}
		#endregion

		#endregion
	}
}
