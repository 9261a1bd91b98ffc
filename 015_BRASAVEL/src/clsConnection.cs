/*
 * Pass-through to DORVAVO.clsConnection: GetConnectionString fills rstrConnection by ref from that
 * class and returns its Boolean result, while exceptions are caught only to be rethrown.
 */
using System;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
	public class clsConnection
	{

		public Boolean GetConnectionString(ref String rstrConnection)
		{
			Boolean blnResult = true;
			DORVAVO.clsConnection objConnection = new DORVAVO.clsConnection();
			try
			{
				blnResult = objConnection.GetConnectionString(ref rstrConnection);
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}
	}
}
