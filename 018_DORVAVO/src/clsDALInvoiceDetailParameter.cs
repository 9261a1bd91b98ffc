/*
 * Copies one invoice detail row into parameters on a stored-procedure command and adds the key
 * parameter only for updates. Each null column is sent as 0, an empty string or 0.0 instead of
 * DBNull, so the procedure never receives SQL NULL for these fields.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
	
	internal class clsDALInvoiceDetailParameter
	{
		
		/// <summary>
		/// Appends parameters to the caller's command and returns true unless an exception is
		/// thrown.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnRetValue = true;
			try
			{
				// Inserts send no @lngPK, while updates add lngPKInvoiceDetail ahead of the other
				// values so the procedure can identify the row.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngPKInvoiceDetail;
				}
				
				// IsNull is checked by column name before the typed property is read, because
				// reading a typed column that holds DBNull throws StrongTypingException.
				if (vdrInvoiceDetail.IsNull("lngFKInvoice"))
				{
					rcmd.Parameters.Add("@lngFKInvoice", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngFKInvoice", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngFKInvoice;
				}
				if (vdrInvoiceDetail.IsNull("strDescription"))
				{
					rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.VarChar).Value = "";
				}
				else
				{
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.VarChar).Value = vdrInvoiceDetail.strDescription;
				}
				if (vdrInvoiceDetail.IsNull("dblAmount"))
				{
					// The amount goes as SqlDbType.Float, SQL Server's double-precision type, and
					// a null amount is sent as 0.0, which looks the same as a real zero.
					rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = 0.0;
				}
				else
				{
                    rcmd.Parameters.Add("@dblAmount", System.Data.SqlDbType.Float).Value = vdrInvoiceDetail.dblAmount;
				}
				if (vdrInvoiceDetail.IsNull("lngFKEmployee"))
				{
					rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngFKEmployee;
				}
				if (vdrInvoiceDetail.IsNull("lngFKAdditionDeduction"))
				{
					rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngFKAdditionDeduction;
				}
				if (vdrInvoiceDetail.IsNull("lngFKBillingRate"))
				{
					rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngFKBillingRate;
				}
				if (vdrInvoiceDetail.IsNull("lngFKPayAdditionDeduction"))
				{
					rcmd.Parameters.Add("@lngFKPayAdditionDeduction", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngFKPayAdditionDeduction", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngFKPayAdditionDeduction;
				}
				// SqlClient binds parameters by name, so the order in which they are added does
				// not decide which procedure parameter receives each value.
				if (vdrInvoiceDetail.IsNull("lngPayPeriod"))
				{
					rcmd.Parameters.Add("@lngPayPeriod", System.Data.SqlDbType.Int).Value = 0;
				}
				else
				{
                    rcmd.Parameters.Add("@lngPayPeriod", System.Data.SqlDbType.Int).Value = vdrInvoiceDetail.lngPayPeriod;
				}
			}
			catch (SqlException err)
			{
				blnRetValue = false;
				throw err;
			}
			catch (Exception err)
			{
				blnRetValue = false;
				throw err;
			}
			
			return blnRetValue;
		}
		
	}
}
