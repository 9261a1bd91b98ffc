/*
 * Wraps the average-weekly-earnings stored procedures for reading, inserting, updating and
 * deleting rows, by key, in bulk, or by the employee or user foreign key. Each method that takes
 * no connection opens its own from clsConnection's string and closes it after the call. The insert
 * and update overloads that take a connection and transaction run on the caller's open connection
 * and leave commit, rollback and closing to the caller. Insert and update hand the row to
 * clsDALAverageWeeklyEarningsParameter to fill the command's parameters. Methods return false when
 * no rows are read or affected, and let exceptions propagate.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	public class clsDALAverageWeeklyEarnings
	{

		public bool SelectRow(int vintPK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try
			{
				clsConnection lobjConn = new clsConnection();
				// The connection-string result seeds the return value and is only ever lowered to
				// false afterwards, so a false from it comes back even when the query succeeds.
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spSelect1AverageWeeklyEarnings";

				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();
				// Load adds to rows the caller's table already holds, so the emptiness check below
				// counts them as well; clear the table first for a fresh read.
				rdtAverageWeeklyEarnings.Load(cmd.ExecuteReader());
                if (rdtAverageWeeklyEarnings.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
				cnn.Close();

			}
			catch (SqlException e)
			{
				// Both handlers rethrow the caught exception, so the false assigned here never
				// reaches the caller; a failure shows up as an exception, not as a return value.
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Fetches every row through the select-all procedure with no parameters; false means the
		/// table is still empty after loading.
		/// </summary>
		public bool SelectRows(
			ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spSelectAllAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				cmd.Connection = cnn;

				cnn.Open();
				rdtAverageWeeklyEarnings.Load(cmd.ExecuteReader());
                if (rdtAverageWeeklyEarnings.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Deletes the row with the given key. False means the procedure reported 0 rows affected,
		/// for example because the key was already gone. If the procedure sets NOCOUNT on,
		/// ExecuteNonQuery returns -1 and this reports true.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spDelete1AverageWeeklyEarnings";
			
				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;

				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Removes every row through the delete-all procedure; an already empty table gives 0 rows
		/// affected and so false.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spDeleteAllAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				cmd.Connection = cnn;

				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Inserts on a private connection and reads the new key from the first cell of the first
		/// result row. The procedure must return that key as an int, or the cast throws.
		/// </summary>
		public bool InsertRow(
			dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, 
			ref int rintPKRowJustInserted
			)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			// The helper is created outside the try, so a failure constructing it escapes without
			// passing through the handlers below.
			clsDALAverageWeeklyEarningsParameter lobjDALParams = new clsDALAverageWeeklyEarningsParameter();


			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spInsertAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				lobjDALParams.SetParameter(
					ref cmd, 
					vdrAverageWeeklyEarnings, clsEnum.enmSQLOperation.Insert
					);

				cmd.Connection = cnn;

				cnn.Open();
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Runs the same insert on the caller's connection and transaction. rcnn must already be
		/// open, and the insert becomes permanent only when the caller commits rtrn.
		/// </summary>
		public bool InsertRow(
			dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, 
			ref int rintPKRowJustInserted,
			ref SqlConnection rcnn, 
			ref SqlTransaction rtrn
			)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";

			clsDALAverageWeeklyEarningsParameter lobjDALParams = new clsDALAverageWeeklyEarningsParameter();


			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spInsertAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				lobjDALParams.SetParameter(
					ref cmd, 
					vdrAverageWeeklyEarnings, clsEnum.enmSQLOperation.Insert
					);
				cmd.Connection = rcnn;
				// SqlClient refuses to execute a command on a connection with a pending
				// transaction unless the command carries that transaction.
				cmd.Transaction = rtrn;

				// There is no Open or Close here because the caller owns the connection's
				// lifetime.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}
		/// <summary>
		/// Updates through the update procedure using parameters built from the row; false means no
		/// stored row was affected.
		/// </summary>
		public bool UpdateRow(dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			clsDALAverageWeeklyEarningsParameter lobjDALParams = new clsDALAverageWeeklyEarningsParameter();

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spUpdateAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				lobjDALParams.SetParameter(
					ref cmd, 
					vdrAverageWeeklyEarnings, clsEnum.enmSQLOperation.Update
					);

				cmd.Connection = cnn;

				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				// With NOCOUNT off, updating one matching row gives 1 and true, while a key with
				// no stored row gives 0 and false.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Transactional twin of UpdateRow, with the same parameters and zero-rows check, but run
		/// on the caller's open connection inside rtrn, which the caller must commit or roll back.
		/// </summary>
		public bool UpdateRow(
			dstAverageWeeklyEarnings.tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, 
			ref SqlConnection rcnn, 
			ref SqlTransaction rtrn
			)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			int intRowsAffected = 0;


			clsDALAverageWeeklyEarningsParameter lobjDALParams = new clsDALAverageWeeklyEarningsParameter();


			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spUpdateAverageWeeklyEarnings";
				cmd.CommandText = strStoredProcedureName;

				lobjDALParams.SetParameter(
					ref cmd, 
					vdrAverageWeeklyEarnings, clsEnum.enmSQLOperation.Update
					);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;

				intRowsAffected = cmd.ExecuteNonQuery();

				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Loads the rows whose employee foreign key equals vintFK into the caller's table; false
		/// when the table holds none afterwards.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spSelectByFKForAverageWeeklyEarningsByEmployee";
				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				rdtAverageWeeklyEarnings.Load(cmd.ExecuteReader());
                if (rdtAverageWeeklyEarnings.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		public bool SelectByFKUser(int vintFK, ref dstAverageWeeklyEarnings.tblAverageWeeklyEarningsDataTable rdtAverageWeeklyEarnings)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spSelectByFKForAverageWeeklyEarningsByUser";
				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				rdtAverageWeeklyEarnings.Load(cmd.ExecuteReader());
                if (rdtAverageWeeklyEarnings.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		/// <summary>
		/// Deletes all rows linked to the given employee key in one call. Zero rows affected, such
		/// as for an employee with no stored rows, returns false.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spDeleteByFKForAverageWeeklyEarningsByEmployee";
				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}

		public bool DeleteByFKUser(int vintFK)
		{
			bool blnSuccess = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection lobjConn = new clsConnection();
				blnSuccess = lobjConn.GetConnectionString(ref strConnection);
				SqlConnection cnn = new SqlConnection(strConnection);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strStoredProcedureName = "spDeleteByFKForAverageWeeklyEarningsByUser";
				cmd.CommandText = strStoredProcedureName;

				cmd.Parameters.Add("@lngFK",SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;

				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}
				cnn.Close();

			}
			catch (SqlException e)
			{
				blnSuccess = false;
				throw e;
			}
			catch (Exception e)
			{
				blnSuccess = false;
				throw e;
			}
			return blnSuccess;
		}
	}
}
