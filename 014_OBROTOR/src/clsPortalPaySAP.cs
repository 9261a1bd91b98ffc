/*
 * Read-only lookups on the vwPortalPaySAP view. Each method creates a fresh clsDALPortalPaySAP,
 * hands it the caller's data table by ref and returns the DAL's boolean. Any exception is
 * rethrown, so a false result can only come from the DAL itself.
 */
using System;
using System.Data.SqlClient;
using OBROTOR;
using DraleRix;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QPAYE1617;
using QPAYE1617.Datasets.Extended;
using QPAYE1617.Datasets.Standard;

namespace OBROTOR
{
	public class clsPortalPaySAP
	{
		public bool GetPortalPaySAPRow(int vintPK,
									  ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
		{
			bool blnReturn = true;
			clsDALPortalPaySAP objDALPortalPaySAP = new clsDALPortalPaySAP();

			try
			{
				// This looks the row up by the view's primary key vintPK, into the table the
				// caller supplied.
				blnReturn = objDALPortalPaySAP.SelectRow(vintPK, ref rdtPortalPaySAP);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		public bool GetPortalPaySAPRowByPay(int vintFK,
											ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
		{
			bool blnReturn = true;
			clsDALPortalPaySAP objDALPortalPaySAP = new clsDALPortalPaySAP();

			try
			{
				// This works like GetPortalPaySAPRow but is keyed on the pay foreign key vintFK
				// instead of the primary key.
				blnReturn = objDALPortalPaySAP.SelectRowByPay(vintFK, ref rdtPortalPaySAP);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}

		public bool GetPortalPaySAPRows(ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
		{
			bool blnReturn = true;
			clsDALPortalPaySAP objDALPortalPaySAP = new clsDALPortalPaySAP();

			try
			{
				// SelectRows takes no key, so no filter is applied at this level.
				blnReturn = objDALPortalPaySAP.SelectRows(ref rdtPortalPaySAP);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
	}
}
