/*
 * Runs the notification stored procedures. Each method builds a command, names the procedure, adds
 * its parameters and reports success as a Boolean, while any database or other exception is
 * rethrown to the caller. Most methods take the connection string from clsConnection and open and
 * close their own SqlConnection. The InsertRow and UpdateRow overloads that take a connection and
 * a transaction run on the caller's open connection instead, so that several writes can commit or
 * roll back together. Column parameters for inserts and updates come from
 * clsDALNotificationsParameter, and selects load their results into a typed notifications table
 * passed by reference.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	public class clsDALNotifications
	{
		/// <summary>
		/// Fetches one notification by key into rdtNotifications; false means the table held no
		/// rows after loading, which includes the case of a key that matched nothing.
		/// </summary>
		public Boolean SelectRow(int vintPK, ref Datasets.Standard.dstNotifications.tblNotificationsDataTable rdtNotifications)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spSelect1Notifications";
				cmd.CommandText = strProcedureName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtNotifications.Load(cmd.ExecuteReader());
				// DataTable.Load adds to the rows already in the table, merging on a matching
				// primary key. So if the caller passes a table with 3 rows and the key matches
				// nothing, Rows.Count is still 3 and the method returns true.
				if (rdtNotifications.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		/// <summary>
		/// Loads every notification into the supplied table; an empty result gives false rather
		/// than an exception, so callers must check the return value before assuming rows exist.
		/// </summary>
		public Boolean SelectRows(ref Datasets.Standard.dstNotifications.tblNotificationsDataTable rdtNotifications)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spSelectAllNotifications";
				cmd.CommandText = strProcedureName;
				cmd.Connection = cnn;
				cnn.Open();
				rdtNotifications.Load(cmd.ExecuteReader());
				if (rdtNotifications.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		/// <summary>
		/// Deletes one notification by key and uses the affected-row count to tell whether anything
		/// matched.
		/// </summary>
		public Boolean DeleteRow(int vintPK)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			int iRowCount = 0;
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spDelete1Notifications";
				cmd.CommandText = strProcedureName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				iRowCount = cmd.ExecuteNonQuery();
				// ExecuteNonQuery returns -1 when the procedure suppresses row counts with SET
				// NOCOUNT ON, and that value passes this check as success; only an exact count of
				// 0 reports failure.
				if (iRowCount == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		/// <summary>
		/// Removes all notifications in one call; if the table is already empty, the count is 0 and
		/// the result is false even though nothing went wrong.
		/// </summary>
		public Boolean DeleteRows()
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			int iRowCount = 0;
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spDeleteAllNotifications";
				cmd.CommandText = strProcedureName;
				cmd.Connection = cnn;
				cnn.Open();
				iRowCount = cmd.ExecuteNonQuery();
				if (iRowCount == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		public Boolean InsertRow(Datasets.Standard.dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			clsDALNotificationsParameter dalP = new clsDALNotificationsParameter();
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spInsertNotifications";
				cmd.CommandText = strProcedureName;
				dalP.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar reads the first column of the first row the procedure returns, and
				// that value must be an int. A DBNull, a missing result set or another numeric
				// type such as decimal makes this cast throw.
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
				cnn.Close();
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
		/// <summary>
		/// Performs the same insert as above, but on the caller's connection and transaction. The
		/// caller must open rcnn and begin rtrn beforehand, then commit or roll back and close
		/// afterwards, since nothing here opens or closes the connection.
		/// </summary>
		public Boolean InsertRow(Datasets.Standard.dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean blnSuccessful = true;
			String strProcedureName = "";
			clsDALNotificationsParameter dalP = new clsDALNotificationsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spInsertNotifications";
				cmd.CommandText = strProcedureName;
				dalP.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// The command must be enlisted in rtrn, because SqlClient refuses to run a command
				// without it on a connection that has a pending local transaction.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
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
		/// <summary>
		/// Updates the row identified by its key through the Update mode of the parameter helper;
		/// false means the procedure reported zero affected rows.
		/// </summary>
		public Boolean UpdateRow(Datasets.Standard.dstNotifications.tblNotificationsRow vdrNotifications)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			int iRowCount = 0;
			clsDALNotificationsParameter dalP = new clsDALNotificationsParameter();
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spUpdateNotifications";
				cmd.CommandText = strProcedureName;
				dalP.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				iRowCount = cmd.ExecuteNonQuery();
				if (iRowCount == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		/// <summary>
		/// Transactional form of UpdateRow with the same row-count rule; it leaves committing and
		/// closing to whoever owns rcnn and rtrn.
		/// </summary>
		public Boolean UpdateRow(Datasets.Standard.dstNotifications.tblNotificationsRow vdrNotifications, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean blnSuccessful = true;
			String strProcedureName = "";
			int iRowCount = 0;
			clsDALNotificationsParameter dalP = new clsDALNotificationsParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spUpdateNotifications";
				cmd.CommandText = strProcedureName;
				dalP.SetParameter(ref cmd, vdrNotifications, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				iRowCount = cmd.ExecuteNonQuery();
				if (iRowCount == 0)
				{
					blnSuccessful = false;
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
		public Boolean SelectByFKCompany(int vintFK, ref Datasets.Standard.dstNotifications.tblNotificationsDataTable rdtNotifications)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spSelectByFKForNotificationsByCompany";
				cmd.CommandText = strProcedureName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtNotifications.Load(cmd.ExecuteReader());
				if (rdtNotifications.Rows.Count == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
		/// <summary>
		/// Deletes every notification linked to company vintFK; a company with none gives false, so
		/// callers should not treat false on its own as a database error.
		/// </summary>
		public Boolean DeleteByFKCompany(int vintFK)
		{
			Boolean blnSuccessful = true;
			String strConnectionString = "";
			String strProcedureName = "";
			int iRowCount = 0;
			try
			{
				clsConnection cnnNew = new clsConnection();
				blnSuccessful = cnnNew.GetConnectionString(ref strConnectionString);
				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strProcedureName = "spDeleteByFKForNotificationsByCompany";
				cmd.CommandText = strProcedureName;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				iRowCount = cmd.ExecuteNonQuery();
				if (iRowCount == 0)
				{
					blnSuccessful = false;
				}
				cnn.Close();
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
