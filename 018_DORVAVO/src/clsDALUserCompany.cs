/*
 * Runs the stored procedures for user-company rows: reading one row, all rows, rows by user, rows
 * by company or by a user and company pair, and inserting, updating or deleting them. No method
 * shares state with another. Most methods get a connection string from clsConnection, open their
 * own SqlConnection, run one named procedure, then close it. Reads load the result into a typed
 * DataTable the caller supplies. Writes report through their bool result whether any row was
 * affected. The InsertRow and UpdateRow overloads that take a connection and a transaction run on
 * the caller's open connection, so several writes can be committed or rolled back together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	/// <summary>
	/// Has no fields, so one instance can serve any number of calls, and calls do not affect each
	/// other.
	/// </summary>
	public class clsDALUserCompany
	{
		/// <summary>
		/// Loads the row whose key is vintPK into rdtUserCompany. Returns false when the
		/// connection-string lookup reports false or the table is empty after the load. Database
		/// and other errors are rethrown rather than returned as false.
		/// </summary>
		public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			try
			{
				clsConnection clsConn = new clsConnection();
				// This result is the method's return value unless a later check sets it to false.
				// A false here does not stop the method from trying to connect.
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spSelect1UserCompany";
				cmd.CommandText = strMethodDetails;
				// The procedure gets the key as a typed Int parameter, so it never goes into the
				// command text.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// DataTable.Load adds rows to whatever the table already holds. If the table has a
				// primary key, rows with a matching key are merged rather than duplicated.
				rdtUserCompany.Load(cmd.ExecuteReader());
				// Rows.Count counts the whole table, not just the rows from this query. A table
				// passed in with 2 rows and filled by an empty result still has 2 rows, so the
				// method returns true.
				if (rdtUserCompany.Rows.Count == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				// Setting blnOK has no effect on the caller here, because the exception leaves the
				// method and the return is never reached.
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Same flow as SelectRow, but no parameter is passed and every row the procedure returns
		/// is loaded. An empty result on an empty table gives false.
		/// </summary>
		public bool SelectRows(ref DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnString);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				strMethodDetails = "spSelectAllUserCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Connection = cnn;
				cnn.Open();
				rdtUserCompany.Load(cmd.ExecuteReader());
				if (rdtUserCompany.Rows.Count == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Deletes the row keyed by vintPK. Returns false when the procedure reports 0 affected
		/// rows, for example when the key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			int intNoOfRows = 0;
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spDelete1UserCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteNonQuery returns the affected row count, or -1 when the procedure
				// suppresses counts. Since only 0 is tested, -1 counts as success.
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Calls a procedure without parameters that deletes all user-company rows. Running it on a
		/// table that is already empty reports 0 rows and returns false.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			int intNoOfRows = 0;
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spDeleteAllUserCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Connection = cnn;
				cnn.Open();
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Inserts one row on a connection of its own, and returns the new key through
		/// rintPKRowJustInserted. The result reflects only the connection-string lookup, because no
		/// row count is checked.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			clsDALUserCompanyParameter clsParameters = new clsDALUserCompanyParameter();
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spInsertUserCompany";
				cmd.CommandText = strMethodDetails;
				// The Insert operation tells the parameter helper which columns of vdrUserCompany
				// to add to cmd. The command is passed by ref, so the helper's changes land on
				// this command.
				clsParameters.SetParameter(ref cmd, vdrUserCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar returns the first column of the first row. The cast only works
				// when that value is a boxed int. A null result throws NullReferenceException, and
				// a decimal or long result throws InvalidCastException.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Transactional insert. The caller must pass an open connection and a transaction begun on
		/// it, and must commit or roll back. This method neither opens nor closes rcnn.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyRow vdrUserCompany, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			clsDALUserCompanyParameter clsParameters = new clsDALUserCompanyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spInsertUserCompany";
				cmd.CommandText = strMethodDetails;
				clsParameters.SetParameter(ref cmd, vdrUserCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless the command is enlisted in that transaction.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Updates the row described by vdrUserCompany on its own connection. Returns false when 0
		/// rows were affected, for example when no row matches its key.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyRow vdrUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			int intNoOfRows = 0;
			clsDALUserCompanyParameter clsParameters = new clsDALUserCompanyParameter();
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spUpdateUserCompany";
				cmd.CommandText = strMethodDetails;
				// The Update operation lets the helper add the parameters an update needs, which
				// can differ from the insert set.
				clsParameters.SetParameter(ref cmd, vdrUserCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Transactional update. It follows the same rules as the transactional insert, and returns
		/// false on 0 affected rows. A false result does not roll back the transaction, so the
		/// caller decides what to do.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyRow vdrUserCompany, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			int intNoOfRows = 0;
			clsDALUserCompanyParameter clsParameters = new clsDALUserCompanyParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spUpdateUserCompany";
				cmd.CommandText = strMethodDetails;
				clsParameters.SetParameter(ref cmd, vdrUserCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Loads every row whose user foreign key equals vintFK. It returns false when the table is
		/// still empty afterwards.
		/// </summary>
		public bool SelectByFKUser(int vintFK, ref DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spSelectByFKForUserCompanyByUser";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtUserCompany.Load(cmd.ExecuteReader());
				if (rdtUserCompany.Rows.Count == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Loads every row whose company foreign key equals vintFK. As in SelectRow, rows already
		/// in the table count toward the result.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spSelectByFKForUserCompanyByCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtUserCompany.Load(cmd.ExecuteReader());
				if (rdtUserCompany.Rows.Count == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Deletes every row for one user. With 3 matching rows ExecuteNonQuery gives 3 and the
		/// method returns true. With none it returns false.
		/// </summary>
		public bool DeleteByFKUser(int vintFK)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			int intNoOfRows = 0;
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spDeleteByFKForUserCompanyByUser";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Deletes every row for one company. A company with no rows gives false, which is not an
		/// error.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			int intNoOfRows = 0;
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spDeleteByFKForUserCompanyByCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				intNoOfRows = cmd.ExecuteNonQuery();
				if (intNoOfRows == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}

		/// <summary>
		/// Looks up the rows for a specific user and company pair. Both keys are sent as separate
		/// Int parameters.
		/// </summary>
		public bool SelectRowByFKUserAndFKCompany(int vintFKUser, int vintFKCompany, ref DORVAVO.Datasets.Standard.dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
		{
			bool blnOK = true;
			String strMethodDetails = "";
			String strConnString = "";
			try
			{
				clsConnection clsConn = new clsConnection();
				blnOK = clsConn.GetConnectionString(ref strConnString);
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strMethodDetails = "spxSelectUserCompanyByFKUserAndFKCompany";
				cmd.CommandText = strMethodDetails;
				cmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
				cmd.Connection = cnn;
				cnn.Open();
				rdtUserCompany.Load(cmd.ExecuteReader());
				// This check cannot tell one match from several. Callers that expect a single row
				// must check Rows.Count themselves.
				if (rdtUserCompany.Rows.Count == 0) blnOK = false;
				cnn.Close();
			}
			catch (System.Data.SqlClient.SqlException eSQL)
			{
				blnOK = false;
				throw eSQL;
			}
			catch (System.Exception e)
			{
				blnOK = false;
				throw e;
			}
			return blnOK;
		}
	} //End Class
} //End Namespace
