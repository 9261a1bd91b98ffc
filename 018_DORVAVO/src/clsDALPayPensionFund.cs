/*
 * Reads, inserts, updates and deletes pay pension fund rows through stored procedures on SQL
 * Server. Every method follows one pattern: it gets a connection string from clsConnection, builds
 * a stored-procedure command with integer parameters, runs it, and turns the outcome into a bool.
 * Selects fill a typed DataTable that the caller passes in. Writes report the rows affected or,
 * for inserts, the new key. The two overloads taking a SqlConnection and SqlTransaction leave
 * opening, committing and closing to the caller, so several writes can share one transaction.
 * Database and other errors are rethrown rather than returned as false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
	/// <summary>
	/// Has no fields, so instances carry no state between calls, and one instance can be reused for
	/// any sequence of calls.
	/// </summary>
	public class clsDALPayPensionFund
	{
		/// <summary>
		/// Loads the pension fund rows for one employee, pay frequency and tax period value, as
		/// chosen by the stored procedure. Returns false when the table is still empty after
		/// loading.
		/// </summary>
		public bool SelectPayPensionFundByFKEmployeeAfterTaxPeriod(int vintFKEmployee, int vintFKLUPayFrequency, int vintTaxWM,
			ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			// Starts true and is set false by a failed connection-string lookup or by an empty
			// result; these are the only routes to a false return.
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 // The lookup's bool replaces the starting value, but execution goes on either
				 // way, so a false here is still returned when rows are found.
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				// A new connection is built on each call; connection pooling in SqlClient is what
				// keeps this cheap.
				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spxSelectPayPensionByFKEmployeeAfterTaxPeriod";

				rcmd.CommandText = rstrSQLStoredProcedure;
				// All three values are sent as SQL int, so the procedure's parameters of the same
				// names must accept int.
				rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
				rcmd.Parameters.Add("@lngFKPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
				rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vintTaxWM;
				rcmd.Connection = rcnn;
				rcnn.Open();
				// DataTable.Load adds the reader's rows to whatever the table already holds,
				// merging on its primary key if it has one. It does not clear the table first.
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				// Because Load adds to existing rows, a table that already held rows gives a count
				// above zero even when the procedure returned nothing. For example, 3 rows before
				// plus 0 loaded gives true.
				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				// The exception is rethrown immediately, so this false is never returned; the
				// caller sees the exception instead.
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				// Errors that are not SqlException, such as a failed connection open or a bad
				// cast, take the same path and are also rethrown.
				rblnSuccessful = false;
				throw e;
			}
			// Reached only when no exception was thrown, so false here means an empty table or a
			// failed connection-string lookup.
			return rblnSuccessful;
		}
		/// <summary>
		/// Loads the row whose key is vintPK into the caller's table. False means the table ended
		/// up empty, which with a fresh table means no row had that key.
		/// </summary>
		public bool SelectRow(int vintPK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelect1PayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				// The key goes in as SQL int under @lngPK; the same name is used by DeleteRow.
				rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Loads every row the procedure returns into the caller's table; an empty table afterwards
		/// gives false.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectAllPayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Deletes the row with key vintPK. False means the procedure reported zero rows affected,
		/// for example when the key does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDelete1PayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				rcmd.Connection = rcnn;
				rcnn.Open();
				// ExecuteNonQuery returns -1 when the procedure runs with NOCOUNT on, and -1 is
				// not 0, so such a procedure always yields true. Counts from triggers are included
				// in the total.
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Deletes every row through one procedure call and needs no parameters.
		/// </summary>
		public bool DeleteRows()
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteAllPayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				// Running this on an already empty table affects 0 rows and so returns false, even
				// though nothing failed.
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Inserts one row using its own connection and hands back the new key through
		/// rintPKRowJustInserted. No rows-affected check is made, so the only false return comes
		/// from the connection-string lookup.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";

			// The parameter helper is created before the try block, so its construction is not
			// covered by the rethrowing catch blocks.
			clsDALPayPensionFundParameter rclsDALPayPensionFundPayPensionFundParameter = new clsDALPayPensionFundParameter();
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spInsertPayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				// The helper fills rcmd's parameters from the typed row, and the Insert flag tells
				// it which operation it is serving. The command must have its CommandText set
				// before this call but needs no connection yet.
				rclsDALPayPensionFundPayPensionFundParameter.SetParameter(ref rcmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Insert);
				rcmd.Connection = rcnn;
				rcnn.Open();
				// ExecuteScalar returns the first column of the first row. The procedure must
				// return the key as an int: a null result makes the unboxing cast throw
				// NullReferenceException, and a decimal or bigint value makes it throw
				// InvalidCastException.
				rintPKRowJustInserted = (int)rcmd.ExecuteScalar();
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Inserts within a caller-owned transaction. The connection must already be open and the
		/// transaction begun on it, and the method neither opens, commits nor closes anything, so a
		/// rollback by the caller undoes this insert.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";

			clsDALPayPensionFundParameter rclsDALPayPensionFundPayPensionFundParameter = new clsDALPayPensionFundParameter();
			try
			{
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spInsertPayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rclsDALPayPensionFundPayPensionFundParameter.SetParameter(ref rcmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Insert);
				// Both the connection and the transaction are set, because SqlClient rejects a
				// command on a connection that has a pending local transaction unless the command
				// is enlisted in it.
				rcmd.Connection = rcnn;
				rcmd.Transaction = rtrn;
				// On an exception the transaction is left as it was, and the caller decides
				// whether to roll back.
				rintPKRowJustInserted = (int)rcmd.ExecuteScalar();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Updates the row described by the typed row on its own connection. False means the
		/// procedure reported zero rows affected, typically because no row matched the key the
		/// helper supplied.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			clsDALPayPensionFundParameter rclsDALPayPensionFundPayPensionFundParameter = new clsDALPayPensionFundParameter();
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spUpdatePayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				// The same helper as InsertRow, but with the Update flag, so the parameter set can
				// differ from the insert case.
				rclsDALPayPensionFundPayPensionFundParameter.SetParameter(ref rcmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Update);
				rcmd.Connection = rcnn;
				rcnn.Open();
				// As in DeleteRow, a procedure running with NOCOUNT on returns -1 and is treated
				// as success.
				rintNumberRowsAffected = (int)rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Transactional form of UpdateRow, with the same ownership rules as the transactional
		/// InsertRow: the caller opens, commits or rolls back, and closes.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			int rintNumberRowsAffected = 0;
			clsDALPayPensionFundParameter rclsDALPayPensionFundPayPensionFundParameter = new clsDALPayPensionFundParameter();
			try
			{
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spUpdatePayPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rclsDALPayPensionFundPayPensionFundParameter.SetParameter(ref rcmd, vdrPayPensionFund, clsEnum.enmSQLOperation.Update);
				rcmd.Connection = rcnn;
				rcmd.Transaction = rtrn;
				// Runs inside rtrn, so the change stays invisible to other connections, depending
				// on isolation level, until the caller commits.
				rintNumberRowsAffected = (int)rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Loads the rows linked to one foreign key value through the by-pay procedure; the
		/// empty-table rule is the same as in the other selects.
		/// </summary>
		public bool SelectByFKPay(int vintFK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectByFKForPayPensionFundByPay";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same as SelectByFKPay, but the key is matched by the pension-fund variant of the
		/// procedure.
		/// </summary>
		public bool SelectByFKPensionFund(int vintFK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectByFKForPayPensionFundByPensionFund";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		public bool SelectByFKLUPensionSchemeType(int vintFK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectByFKForPayPensionFundByLUPensionSchemeType";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same pattern, matched by the payment-source variant of the procedure.
		/// </summary>
		public bool SelectByFKPaymentSource(int vintFK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectByFKForPayPensionFundByPaymentSource";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same pattern, matched by the AE group variant of the procedure.
		/// </summary>
		public bool SelectByFKAEGroup(int vintFK, ref Datasets.Standard.dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spSelectByFKForPayPensionFundByAEGroup";

				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rdtPayPensionFund.Load(rcmd.ExecuteReader());

				if (rdtPayPensionFund.Rows.Count == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Deletes the rows tied to one foreign key value through the by-pay procedure. True means
		/// at least one row was reported affected, or -1 was returned with NOCOUNT on.
		/// </summary>
		public bool DeleteByFKPay(int vintFK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteByFKForPayPensionFundByPay";
				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same as DeleteByFKPay, using the pension-fund variant; no match gives 0 rows affected
		/// and false.
		/// </summary>
		public bool DeleteByFKPensionFund(int vintFK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteByFKForPayPensionFundByPensionFund";
				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same pattern, using the pension-scheme-type variant of the delete procedure.
		/// </summary>
		public bool DeleteByFKLUPensionSchemeType(int vintFK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteByFKForPayPensionFundByLUPensionSchemeType";
				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same pattern, using the payment-source variant of the delete procedure.
		/// </summary>
		public bool DeleteByFKPaymentSource(int vintFK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteByFKForPayPensionFundByPaymentSource";
				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
		/// <summary>
		/// Same pattern, using the AE group variant; like every delete here it opens its own
		/// connection and takes no part in a caller's transaction.
		/// </summary>
		public bool DeleteByFKAEGroup(int vintFK)
		{
			bool rblnSuccessful = true;
			string rstrSQLStoredProcedure = "";
			string rstrConnectionString = "";
			int rintNumberRowsAffected = 0;
			try
			{
				clsConnection rclsConnection = new clsConnection();
				 rblnSuccessful = rclsConnection.GetConnectionString(ref rstrConnectionString);

				SqlConnection rcnn = new SqlConnection(rstrConnectionString);
				SqlCommand rcmd = new SqlCommand();
				rcmd.CommandType = CommandType.StoredProcedure;
				rstrSQLStoredProcedure = "spDeleteByFKForPayPensionFundByAEGroup";
				rcmd.CommandText = rstrSQLStoredProcedure;
				rcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				rcmd.Connection = rcnn;
				rcnn.Open();
				rintNumberRowsAffected = rcmd.ExecuteNonQuery();
				if (rintNumberRowsAffected == 0)
				{
					rblnSuccessful = false;
				}
				rcnn.Close();
			}
			catch (SqlException e)
			{
				rblnSuccessful = false;
				throw e;
			}
			catch (Exception e)
			{
				rblnSuccessful = false;
				throw e;
			}
			return rblnSuccessful;
		}
	}
}
