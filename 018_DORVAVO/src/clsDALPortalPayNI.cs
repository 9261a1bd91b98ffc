using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
	/// <summary>
	/// This is the DAL class for the vwPortalPayNIListItem class.
	/// </summary>
	public class clsDALPortalPayNI
	{
		/// <summary>
		/// Selects the row from the vwPortalPayNI view.
		/// </summary>
		/// <param name="vintPK">The primary key of PortalPayNI.</param>
		/// <param name="rdtPortalPayNI">The Extended Dataset PortalPayNI (vwPortalPayNI) data table.</param>
		public bool SelectRow(int vintPK,
			ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
		{
			// Single-key read from the view; success means at least one row was loaded.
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
				lstrSQL = "spxSelectPortalPayNI";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngPK",	SqlDbType.Int).Value = vintPK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalPayNI.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalPayNI.Rows.Count == 0)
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

		/// <summary>
		/// Selects the for a particular pay from the vwPortalPayNI view.
		/// </summary>
		/// <param name="vintFK">The foreign key of the PortalPayFK.</param>
		/// <param name="rdtPortalPayNI">The Extended Dataset PortalPayNI (vwPortalPayNI) data table.</param>
		public bool SelectRowByPay(int vintFK,
			ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
		{
			// Filters by the pay foreign key and may return many rows; false when the pay has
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
				lstrSQL = "spxSelectPortalPayNIByPay";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngFK",	SqlDbType.Int).Value = vintFK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalPayNI.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalPayNI.Rows.Count == 0)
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

		/// <summary>
		/// Selects the rows from the vwPortalPayNI view.
		/// </summary>
		/// <param name="rdtPortalPayNI">The Extended Dataset PortalPayNI (vwPortalPayNI) data table.</param>
		public bool SelectRows(
			ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
		{
			// Loads the whole view without a filter; false only when the view is empty.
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
				lstrSQL = "spxSelectPortalPayNIAll";
				lcmdSelectCommand.CommandText = lstrSQL;
				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalPayNI.Load(lcmdSelectCommand.ExecuteReader());

				// An empty view gives false and no exception is raised.
				if (rdtPortalPayNI.Rows.Count == 0)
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
