/*
 * Copies the fields of a company regular charge row into parameters on a stored-procedure command
 * the caller has already built. Only an Update adds the key as @lngPK; any other operation value
 * adds just the data columns. A null column is sent as zero rather than as database NULL, so the
 * procedure cannot tell a null column from a stored zero.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{	
	internal class clsDALCompanyRegularChargeParameter
	{
		#region Set Stored Procedure Parameters
				
		// PARAMETERS, ADD PARAMETERS AND VALUES TO STORED PROCEDURE
		
		public bool SetParameter( ref SqlCommand rcmd, dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation ) 
		{
			// The result stays true on every normal return; failures leave only through the
			// rethrows below.
			bool blnSuccess = true;
						
			try
			{
				if( venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update )
				{
				    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyRegularCharge.lngPKCompanyRegularCharge; 
				}
				
				// IsNull looks the column up by name, so the string must match a column of the
				// typed table or the call throws.
				if( vdrCompanyRegularCharge.IsNull("lngFKCompany") )
				{
				    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyRegularCharge.lngFKCompany;
				}
				
				if( vdrCompanyRegularCharge.IsNull("lngFKLURegularCharge") )
				{
				    rcmd.Parameters.Add("@lngFKLURegularCharge", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngFKLURegularCharge", System.Data.SqlDbType.Int).Value = vdrCompanyRegularCharge.lngFKLURegularCharge;
				}
				
				if( vdrCompanyRegularCharge.IsNull("dblRate") )
				{
				    // SqlDbType.Float carries a double; a null rate, like a null amount below, is
				    // sent as 0.0.
				    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = 0.00;
				}
				else
				{
				    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = vdrCompanyRegularCharge.dblRate;
				}
				
				if( vdrCompanyRegularCharge.IsNull("dblAmount") )
				{
				    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = 0.00;
				}
				else
				{
				    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = vdrCompanyRegularCharge.dblAmount;
				}
				
				if( vdrCompanyRegularCharge.IsNull("lngenmAmountType") )
				{
				    rcmd.Parameters.Add("@lngenmAmountType", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
				    rcmd.Parameters.Add("@lngenmAmountType", System.Data.SqlDbType.Int).Value = vdrCompanyRegularCharge.lngenmAmountType;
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
