using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
	/// <summary>
	/// This is the DAL class for the vwPortalPaySharedPLListItem class.
	/// </summary>
	public class clsDALPortalPaySharedPL
	{
		/// <summary>
		/// Selects the row from the vwPortalPaySharedPL view.
		/// </summary>
		/// <param name="vintPK">The primary key of PortalPaySharedPL.</param>
		/// <param name="rdtPortalPaySharedPL">The Extended Dataset PortalPaySharedPL (vwPortalPaySharedPL) data table.</param>
		public bool SelectRow(int vintPK,
			ref dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable rdtPortalPaySharedPL)
		{
			// Read-only lookup against the view; false only when no row matches the key.
			bool lblnSuccess = true;
			
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spxSelectPortalPaySharedPL";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngPK",	SqlDbType.Int).Value = vintPK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalPaySharedPL.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalPaySharedPL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				//Close connection with DB.
				lcnnSQLAccess.Close();
			}
			catch(SqlException)
			{
				// A bare "throw" keeps the original stack trace, unlike the "throw e" used in the
				// settings class.
				lblnSuccess = false;
				throw;
			}
			catch(Exception)
			{
				lblnSuccess = false;
				throw;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// Selects the for a particular pay from the vwPortalPaySharedPL view.
		/// </summary>
		/// <param name="vintFK">The foreign key of the PortalPayFK.</param>
		/// <param name="rdtPortalPaySharedPL">The Extended Dataset PortalPaySharedPL (vwPortalPaySharedPL) data table.</param>
		public bool SelectRowByPay(int vintFK,
			ref dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable rdtPortalPaySharedPL)
		{
			// Uses the pay foreign key, so several rows can load; false only when the pay has
			// none.
			bool lblnSuccess = true;
			
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spxSelectPortalPaySharedPLByPay";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalPaySharedPL.Load(lcmdSelectCommand.ExecuteReader());

				// An empty result means the pay has no rows in the view and is reported as false,
				// not as an error.
				if (rdtPortalPaySharedPL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				//Close connection with DB.
				lcnnSQLAccess.Close();
			}
			catch(SqlException)
			{
				lblnSuccess = false;
				throw;
			}
			catch(Exception)
			{
				lblnSuccess = false;
				throw;
			}

			return lblnSuccess;
		}
	}
}
