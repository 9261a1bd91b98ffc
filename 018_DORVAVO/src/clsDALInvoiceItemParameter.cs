/*
 * Fills a SqlCommand with the parameters for saving one invoice line through a stored procedure;
 * the caller creates the command, chooses Insert or Update and runs it afterwards. Only Update
 * adds the row's key as @lngPK, so the insert and update paths differ by that one parameter. Every
 * other column is sent even when it is empty, with DBNull turned into 0, 0.0, an empty string or
 * false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	class clsDALInvoiceItemParameter
	{
		public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, clsEnum.enmSQLOperation venmSQLOperation)
		{
			Boolean blnSuccessful = true;
			try
			{
				// Parameters are bound to the stored procedure by name, so the order of these Add
				// calls does not have to follow the procedure's declaration.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrInvoiceItem.lngPKInvoiceItem;
				}
				if (vdrInvoiceItem.IsNull("lngFKInvoice"))
				{
					rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = vdrInvoiceItem.lngFKInvoice;
				}
				// The name is sent as NVarChar with no size set, so the size is taken from the
				// value; a null name becomes an empty string rather than NULL.
				if (vdrInvoiceItem.IsNull("strName"))
				{
					rcmd.Parameters.Add("@strName", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vdrInvoiceItem.strName;
				}
				if (vdrInvoiceItem.IsNull("dblVATRate"))
				{
					rcmd.Parameters.Add("@dblVATRate", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblVATRate", SqlDbType.Float).Value = vdrInvoiceItem.dblVATRate;
				}
				if (vdrInvoiceItem.IsNull("dblRate"))
				{
					rcmd.Parameters.Add("@dblRate", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblRate", SqlDbType.Float).Value = vdrInvoiceItem.dblRate;
				}
				if (vdrInvoiceItem.IsNull("dblQuantity"))
				{
					rcmd.Parameters.Add("@dblQuantity", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblQuantity", SqlDbType.Float).Value = vdrInvoiceItem.dblQuantity;
				}
				if (vdrInvoiceItem.IsNull("dblAmount"))
				{
					rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = vdrInvoiceItem.dblAmount;
				}
				if (vdrInvoiceItem.IsNull("lngenmAmountType"))
				{
					rcmd.Parameters.Add("@lngenmAmountType", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmAmountType", SqlDbType.Int).Value = vdrInvoiceItem.lngenmAmountType;
				}
				// Totals such as subtotal and VAT are copied as they are stored in the row and are
				// not recomputed here from rate and quantity; a row with only dblRate 10 and
				// dblQuantity 3 filled in still sends @dblSubTotal 0.
				if (vdrInvoiceItem.IsNull("dblSubTotal"))
				{
					rcmd.Parameters.Add("@dblSubTotal", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSubTotal", SqlDbType.Float).Value = vdrInvoiceItem.dblSubTotal;
				}
				if (vdrInvoiceItem.IsNull("dblVAT"))
				{
					rcmd.Parameters.Add("@dblVAT", SqlDbType.Float).Value = 0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblVAT", SqlDbType.Float).Value = vdrInvoiceItem.dblVAT;
				}
				if (vdrInvoiceItem.IsNull("blnDiscountable"))
				{
					rcmd.Parameters.Add("@blnDiscountable", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDiscountable", SqlDbType.Bit).Value = vdrInvoiceItem.blnDiscountable;
				}
			}
			catch (SqlException excep)
			{
				blnSuccessful = false;
				throw excep;
			}
			catch (Exception excep)
			{
				blnSuccessful = false;
				throw excep;
			}
			return blnSuccessful;
		}
	}
}
