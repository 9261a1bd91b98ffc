/*
 * Copies one payment-method lookup row into a stored-procedure command's parameter list. Each null
 * column is replaced by a fixed default, so every parameter is always sent, and the operation
 * passed in decides whether the key goes too.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	class clsDALLUPaymentMethodParameter
	{
		public bool SetParameter( ref SqlCommand rcmd, dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnSetParameterSuccessful = true;
			
			try
			{			
    			// On Insert the key is left out; on Update the row's key column is sent as @lngPK.
    			if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
						rcmd.Parameters.Add( "@lngPK" , SqlDbType.Int ).Value = vdrLUPaymentMethod.lngPKLUPaymentMethod;
				}

				// A null column becomes 0, false or an empty string; for example, a null sort
				// order is sent as 0.
				if (! vdrLUPaymentMethod.IsNull( "lngSortOrder" ))
				{
					rcmd.Parameters.Add( "@lngSortOrder" , SqlDbType.Int ).Value = vdrLUPaymentMethod.lngSortOrder ;
				}
				else
				{
					rcmd.Parameters.Add( "@lngSortOrder" , SqlDbType.Int ).Value = 0;
				}
				if (! vdrLUPaymentMethod.IsNull( "blnModifiable" ))
				{
					rcmd.Parameters.Add( "@blnModifiable" , SqlDbType.Bit ).Value = vdrLUPaymentMethod.blnModifiable ;
				}
				else
				{
					rcmd.Parameters.Add( "@blnModifiable" , SqlDbType.Bit ).Value = false;
				}
				if (! vdrLUPaymentMethod.IsNull( "strPaymentMethod" ))
				{
					rcmd.Parameters.Add( "@strPaymentMethod" , SqlDbType.NVarChar ).Value = vdrLUPaymentMethod.strPaymentMethod ;
				}
				else
				{
					rcmd.Parameters.Add( "@strPaymentMethod" , SqlDbType.NVarChar ).Value = "";
				}
				if (! vdrLUPaymentMethod.IsNull( "lngenm" ))
				{
					rcmd.Parameters.Add( "@lngenm" , SqlDbType.Int ).Value = vdrLUPaymentMethod.lngenm ;
				}
				else
				{
					rcmd.Parameters.Add( "@lngenm" , SqlDbType.Int ).Value = 0;
				}
 			}
			catch ( SqlException sqlexp ) 
			{
				blnSetParameterSuccessful = false;
				throw sqlexp;
			}
			catch ( Exception exp ) 
			{
				blnSetParameterSuccessful = false;
				throw exp;
			}
			
			// Reaching this line always returns true; a failure reaches the caller only as a
			// rethrown exception.
			return blnSetParameterSuccessful;
		}
	}
}
