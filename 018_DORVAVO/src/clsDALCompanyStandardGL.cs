/*
 * Runs one stored procedure per call against the database whose connection string clsConnection
 * supplies, and either fills a caller-supplied typed tblCompanyStandardGL table or changes rows.
 * Every method without a connection parameter builds its own SqlConnection and SqlCommand, then
 * opens, executes and closes them, so the class keeps no state and calls can come in any order.
 * The InsertRow and UpdateRow overloads that take rcnn and rtrn run on the caller's connection and
 * transaction instead, and leave opening, committing and closing to the caller. Row values for
 * insert and update are turned into parameters by clsDALCompanyStandardGLParameter.SetParameter,
 * while key-based calls add a single Int parameter. Database and other errors are rethrown, so a
 * false return reports an empty result, a zero affected-row count or a false from
 * GetConnectionString, never an exception.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// Holds no fields: each public method takes all its inputs as parameters and builds its own
	/// command, so one instance can be reused for any number of calls or a new one made per call.
	/// </summary>
	public class clsDALCompanyStandardGL
	{
		/// <summary>
		/// Loads whatever spSelect1CompanyStandardGL returns for key vintPK into
		/// rdtCompanyStandardGL, then reports whether the table holds any rows. The result is true
		/// only when GetConnectionString returned true and Rows.Count is above zero. For example,
		/// key 15 with one matching row loaded into an empty table gives a count of 1 and true, and
		/// a key with no match gives 0 and false.
		/// </summary>
		public bool SelectRow(int vintPK,
													ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				// The connection string comes back through the ref argument, and the boolean
				// returned becomes the starting result. Nothing later sets it back to true, so a
				// false here makes the whole call return false even when the query itself
				// succeeds.
				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				// A new connection on every call means no connection is shared between calls or
				// between the methods of this class.
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				// StoredProcedure makes CommandText a procedure name rather than SQL text, so each
				// parameter added below is bound by name to the procedure's own parameter.
				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelect1CompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;
				// The key is sent as an Int parameter named @lngPK. That name must match the
				// procedure's parameter, or execution fails with a SqlException that is rethrown
				// below.
				lcmdCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				lcmdCommand.Connection = lcnn;
				// Open has to come after the connection is attached and before ExecuteReader,
				// which needs an open connection.
				lcnn.Open();
				// DataTable.Load adds to what the caller's table already holds rather than
				// replacing it. When the typed table has a primary key, an incoming row whose key
				// is already present updates that row instead of adding a new one.
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				// This counts every row in the table, not only the rows read by this call. A table
				// that already held rows reports true even when the procedure returned none, so
				// pass an empty table when the result must describe this query alone.
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				// The loaded rows stay in the DataTable after this Close, because the table keeps
				// no link to the connection or the reader.
				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				// Database errors reach the caller as exceptions, so a false return never stands
				// for a SqlException.
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				// Any other failure is passed on in the same way, for example an ArgumentException
				// from a connection string the SqlConnection constructor rejects.
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills rdtCompanyStandardGL with every row spSelectAllCompanyStandardGL returns, and
		/// sends no parameters. It follows the same rules as SelectRow: the result is false when
		/// the table is still empty afterwards, so an empty store gives false rather than an
		/// exception, and rows the table held before the call count toward the result.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				// No parameter is added, so the procedure must accept a call that supplies none.
				lstrSQLQuery = "spSelectAllCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				// All returned rows are read here in one pass while the connection is open, so
				// later use of the table needs no database access.
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Removes the row keyed by vintPK through spDelete1CompanyStandardGL and reports whether
		/// the procedure counted any affected rows. If a matching key makes the procedure report 1,
		/// the result is true. A key that is already gone reports 0 and gives false, so calling
		/// this twice with the same key returns true and then false.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDelete1CompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;
				// The key travels as @lngPK, the same parameter name SelectRow uses, so both calls
				// identify a row the same way.
				lcmdCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// The count is the total the procedure's statements report, and it is kept only to
				// tell zero from non-zero.
				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				// Only exactly zero is treated as failure. Any other count, including values above
				// one or -1, leaves the result as GetConnectionString set it.
				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteAllCompanyStandardGL with no parameters and returns false when the
		/// reported count is zero. Running it on an already empty store therefore returns false
		/// rather than throwing. It uses its own connection with no transaction, so it never joins
		/// a transaction the caller holds on another connection.
		/// </summary>
		public bool DeleteRows()
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteAllCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// With no key to narrow the call, the count covers everything the procedure
				// removed; for example, 12 stored rows give 12 and true.
				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Adds one row built from vdrCompanyStandardGL through spInsertCompanyStandardGL on its
		/// own connection, and writes the new row's key into rintPKRowJustInserted. The key is the
		/// first column of the first row the procedure returns, read by ExecuteScalar. There is no
		/// row-count test here, so the return value is simply the GetConnectionString result unless
		/// an exception is thrown.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL,
													ref int rintPKRowJustInserted)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			// This helper turns the typed row into command parameters, and it is created before
			// the try so it is ready before the command exists.
			clsDALCompanyStandardGLParameter lclsDALCompanyStandardGLParameter = new clsDALCompanyStandardGLParameter();

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spInsertCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;

				// The helper fills the command's parameters from the row, with the operation given
				// as Insert. Whatever it adds must match spInsertCompanyStandardGL's parameter
				// names, because StoredProcedure binding is by name.
				lclsDALCompanyStandardGLParameter.SetParameter(ref lcmdCommand, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Insert);
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// The cast unboxes the scalar and succeeds only when that value is a boxed int. A
				// null result, a DBNull, or a value of another type such as decimal throws. That
				// exception is rethrown to the caller, and rintPKRowJustInserted keeps the value
				// it had before the call.
				rintPKRowJustInserted = (int) lcmdCommand.ExecuteScalar();

				lcnn.Close();

			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Performs the same insert as the overload above, but on the caller's rcnn and inside
		/// rtrn. The new row stays uncommitted until the caller commits, and a rollback removes it.
		/// rcnn must already be open and must be the connection rtrn belongs to, because SqlCommand
		/// refuses a transaction from another connection. The method returns true whenever no
		/// exception is thrown.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL,
													ref int rintPKRowJustInserted,
													ref SqlConnection rcnn,
													ref SqlTransaction rtrn)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			clsDALCompanyStandardGLParameter lclsDALCompanyStandardGLParameter = new clsDALCompanyStandardGLParameter();

			try
			{
				SqlCommand					lcmdCommand = new SqlCommand();
				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spInsertCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;

				lclsDALCompanyStandardGLParameter.SetParameter(ref lcmdCommand, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Insert);
				// There is no Open or Close here because the caller owns the connection's
				// lifetime, which lets several inserts and updates share one commit.
				lcmdCommand.Connection = rcnn;
				// Without this assignment, executing on a connection that has a pending local
				// transaction throws an InvalidOperationException, so the transaction must be set
				// before ExecuteScalar.
				lcmdCommand.Transaction = rtrn;


				// The key returned here belongs to a row that is not yet committed. If the caller
				// later rolls back rtrn, the key no longer refers to any row.
				rintPKRowJustInserted = (int) lcmdCommand.ExecuteScalar();

			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Writes the values of vdrCompanyStandardGL through spUpdateCompanyStandardGL on its own
		/// connection. It returns false when the procedure reports no affected rows, so updating a
		/// row that no longer exists gives false instead of an exception. Which row changes is
		/// decided by the procedure and by the parameters the helper sets from the row.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;
			clsDALCompanyStandardGLParameter lclsDALCompanyStandardGLParameter = new clsDALCompanyStandardGLParameter();

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spUpdateCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;

				// The same helper as the insert path is used here with the Update operation. It
				// runs before the connection is attached and opened, so a failure inside it never
				// opens a connection.
				lclsDALCompanyStandardGLParameter.SetParameter(ref lcmdCommand, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Update);


				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// If the procedure reports 1 for an update that matched one row, the test below
				// keeps the result true.
				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Performs the same update as the previous overload, but on the caller's open rcnn within
		/// rtrn, with no open, close or commit of its own. The affected-row count is tested the
		/// same way. A false return therefore leaves the transaction open with nothing undone.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL,
													ref SqlConnection rcnn,
													ref SqlTransaction rtrn)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			int			lintAffectedRows = 0;
			clsDALCompanyStandardGLParameter lclsDALCompanyStandardGLParameter = new clsDALCompanyStandardGLParameter();

			try
			{
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spUpdateCompanyStandardGL";
				lcmdCommand.CommandText = lstrSQLQuery;

				lclsDALCompanyStandardGLParameter.SetParameter(ref lcmdCommand, vdrCompanyStandardGL, clsEnum.enmSQLOperation.Update);


				// Both the connection and the transaction come from the caller, and they must
				// belong together or the command throws before the procedure runs.
				lcmdCommand.Connection = rcnn;
				lcmdCommand.Transaction = rtrn;

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				// A zero count undoes nothing here. The caller reads the false and decides whether
				// to roll back rtrn or carry on.
				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKCompany(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByCompany";
				lcmdCommand.CommandText = lstrSQLQuery;
				// @lngFK, not @lngPK, is the parameter name that every foreign-key procedure in
				// this class is given.
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				// For vintFK 3 with four matching rows loaded into an empty table, Rows.Count
				// becomes 4 and the result is true.
				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_TaxPaid returns for vintFK into the
		/// caller's table. vintFK is sent unchecked, so 0 or a negative value reaches the procedure
		/// as it is, and a value that matches nothing comes back as false rather than an exception.
		/// </summary>
		public bool SelectByFKBS_TaxPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_TaxPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKBS_NetEmployeeNI(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_NetEmployeeNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads what spSelectByFKForCompanyStandardGLByBS_NetEmployerNI returns for vintFK. The
		/// procedure name is a fixed string, so renaming the procedure in the database makes every
		/// call here throw a SqlException rather than return false.
		/// </summary>
		public bool SelectByFKBS_NetEmployerNI(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_NetEmployerNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_EmployeePension for
		/// the given vintFK. A fresh clsConnection is made on each call, so the connection string
		/// is looked up again every time rather than cached.
		/// </summary>
		public bool SelectByFKBS_EmployeePension(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_EmployeePension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_EmployerPension returns for vintFK.
		/// If the server cannot be reached, Open throws, the exception goes to the caller, and the
		/// table is left exactly as it was passed in.
		/// </summary>
		public bool SelectByFKBS_EmployerPension(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_EmployerPension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByBS_StudentLoan for vintFK and adds its rows to
		/// rdtCompanyStandardGL in place. For example, one returned row into a table that already
		/// held one row with a different key gives a count of 2 and true.
		/// </summary>
		public bool SelectByFKBS_StudentLoan(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_StudentLoan";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_NetPay returns for vintFK. The
		/// result only says whether the table is non-empty, so callers that need the number of rows
		/// found must read Rows.Count themselves, ideally on a table emptied before the call.
		/// </summary>
		public bool SelectByFKBS_NetPay(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_NetPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_SSPRecovery for
		/// vintFK. The parameter is added before the connection opens, so a bad parameter setup can
		/// fail at execution without any earlier round trip to the database.
		/// </summary>
		public bool SelectByFKBS_SSPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SSPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				// The rows arrive in the order the procedure's reader yields them, and Load keeps
				// that order for newly added rows.
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_SMPRecovery returns for vintFK. With
		/// an empty table and a value matching nothing, Rows.Count stays 0 and the method returns
		/// false, while the database call itself counts as having succeeded.
		/// </summary>
		public bool SelectByFKBS_SMPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SMPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByBS_SMPCompensation with vintFK bound as an Int.
		/// Since the C# parameter is already int, no range check is needed before binding, and
		/// every int value maps directly to the SQL Int type.
		/// </summary>
		public bool SelectByFKBS_SMPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SMPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_SAPRecovery returns for vintFK. When
		/// the typed table has a primary key and already holds a returned key, that row is updated
		/// in place, so three returned rows can leave the count below the old count plus three.
		/// </summary>
		public bool SelectByFKBS_SAPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SAPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_SAPCompensation for
		/// vintFK. A false from GetConnectionString still leads to the query being run, and the
		/// method then returns false even if rows were loaded.
		/// </summary>
		public bool SelectByFKBS_SAPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SAPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_SPPRecovery returns for vintFK. A
		/// SqlException raised by the procedure itself, for example from an error it raises,
		/// reaches the caller unchanged in type through the first catch.
		/// </summary>
		public bool SelectByFKBS_SPPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByBS_SPPCompensation for vintFK. Any rows the
		/// reader delivers are merged into the same typed table that every other select method here
		/// fills, so their columns must fit tblCompanyStandardGL.
		/// </summary>
		public bool SelectByFKBS_SPPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_SPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_ASPRecovery returns for vintFK into
		/// the caller's table. For vintFK 9 with one match into an empty table, the count is 1 and
		/// the result true; with no match it is false.
		/// </summary>
		public bool SelectByFKBS_ASPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_ASPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_ASPCompensation. This
		/// call uses its own connection and no transaction, so it cannot see rows that another
		/// caller has inserted through the transactional InsertRow and not yet committed, unless
		/// the server's isolation settings allow it.
		/// </summary>
		public bool SelectByFKBS_ASPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_ASPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads what spSelectByFKForCompanyStandardGLByBS_AEODeductions returns for vintFK. Only
		/// the table's emptiness after loading is tested, so a procedure that returns no result set
		/// at all behaves the same as one that returns an empty result.
		/// </summary>
		public bool SelectByFKBS_AEODeductions(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_AEODeductions";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByBS_LoanDeductions for vintFK and loads the result
		/// in place. The ref table must not be null, because Load is called on it directly and
		/// would throw a NullReferenceException that is rethrown to the caller.
		/// </summary>
		public bool SelectByFKBS_LoanDeductions(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_LoanDeductions";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_BasicPay returns for vintFK. The PL_
		/// group of methods that starts here follows the same steps as the BS_ group above it; only
		/// the procedure names differ.
		/// </summary>
		public bool SelectByFKPL_BasicPay(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_BasicPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByPL_TotalGrossPay for
		/// vintFK. Two calls with different vintFK values into the same table give their combined
		/// rows, so clear the table between calls when each result must stand alone.
		/// </summary>
		public bool SelectByFKPL_TotalGrossPay(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_TotalGrossPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_EmployerPension returns for vintFK.
		/// This is a separate procedure from the one SelectByFKBS_EmployerPension calls, and each
		/// method reaches only its own procedure.
		/// </summary>
		public bool SelectByFKPL_EmployerPension(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_EmployerPension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKPL_NetEmployerNI(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_NetEmployerNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_AEOAdminCharges returns for vintFK.
		/// Nothing is filtered on the client side, so exactly the rows the procedure yields are
		/// added to the table.
		/// </summary>
		public bool SelectByFKPL_AEOAdminCharges(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_AEOAdminCharges";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByPL_SSPPaid for vintFK.
		/// The connection is opened only after the command is fully set up, which keeps it open
		/// just for the time the reader runs and Load completes.
		/// </summary>
		public bool SelectByFKPL_SSPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SSPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				// Load reads the reader to its end here, so the query's full result is in memory
				// before the emptiness test below.
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SMPPaid returns for vintFK. A false
		/// return does not tell an empty result apart from a false GetConnectionString, so callers
		/// needing the difference must check Rows.Count.
		/// </summary>
		public bool SelectByFKPL_SMPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SMPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKPL_SAPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SAPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SPPPaid returns for vintFK into the
		/// caller's table. For an empty table and two matches, Rows.Count is 2 and the result true,
		/// the same outcome three matches would give.
		/// </summary>
		public bool SelectByFKPL_SPPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SPPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByPL_ASPPaid. The method
		/// never modifies vintFK or the table's schema; it only adds or merges rows, so earlier
		/// edits to rows in the table can meet incoming data with the same key.
		/// </summary>
		public bool SelectByFKPL_ASPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ASPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SSPRecovery returns for vintFK. With
		/// the default Load option, an incoming row whose key matches a row the caller has already
		/// edited keeps the caller's current values and updates only the original values.
		/// </summary>
		public bool SelectByFKPL_SSPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SSPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByPL_SMPRecovery for vintFK. Loaded rows are in
		/// Unchanged state, so passing the table straight to an update routine afterwards has no
		/// pending changes to write unless the caller edits them.
		/// </summary>
		public bool SelectByFKPL_SMPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SMPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SMPCompensation returns for vintFK.
		/// Each call builds and discards its own command, so nothing from a previous call's
		/// parameters can leak into this one.
		/// </summary>
		public bool SelectByFKPL_SMPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SMPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByPL_SAPRecovery for
		/// vintFK. The emptiness test runs before Close, but its outcome does not depend on the
		/// connection, since the rows are already in the table.
		/// </summary>
		public bool SelectByFKPL_SAPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SAPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SAPCompensation returns for vintFK.
		/// For vintFK 0 the value is still sent, and the result depends entirely on whether the
		/// procedure finds rows for it.
		/// </summary>
		public bool SelectByFKPL_SAPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SAPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKPL_SPPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_SPPCompensation returns for vintFK.
		/// Errors other than SqlException, such as a failure raised inside Load while filling typed
		/// columns, reach the caller through the second catch.
		/// </summary>
		public bool SelectByFKPL_SPPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_SPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByPL_ASPRecovery for
		/// vintFK. As with every method here, the caller learns of a failed query by exception and
		/// of a query with no rows by a false return.
		/// </summary>
		public bool SelectByFKPL_ASPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ASPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_ASPCompensation returns for vintFK.
		/// For vintFK 21 with three matching rows loaded into an empty table, the count is 3 and
		/// the result true.
		/// </summary>
		public bool SelectByFKPL_ASPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ASPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Runs spSelectByFKForCompanyStandardGLByPLSalarayExchange for vintFK. The method and
		/// procedure names keep the spelling PLSalarayExchange, with no underscore after PL, and
		/// the string must match the database object exactly for the call to resolve.
		/// </summary>
		public bool SelectByFKPLSalarayExchange(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				// The procedure name here does not follow the PL_ pattern of its neighbours, so a
				// rename on either side must be mirrored in this string.
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPLSalarayExchange";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByBS_ShPPRecovery returns for vintFK.
		/// This method and the ShPP ones after it sit apart from the other BS_ methods but follow
		/// the identical open, load, test and close sequence.
		/// </summary>
		public bool SelectByFKBS_ShPPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_ShPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Fills the caller's table from spSelectByFKForCompanyStandardGLByBS_ShPPCompensation for
		/// vintFK. A value matching one row into an empty table gives a count of 1 and true, and no
		/// match gives false.
		/// </summary>
		public bool SelectByFKBS_ShPPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByBS_ShPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_ShPPRecovery returns for vintFK.
		/// Calls to this method and to its BS_ counterpart each open a separate connection, so
		/// their results can come from different moments in the database.
		/// </summary>
		public bool SelectByFKPL_ShPPRecovery(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ShPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool SelectByFKPL_ShPPCompensation(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ShPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Loads the rows spSelectByFKForCompanyStandardGLByPL_ShPPPaid returns for vintFK. This is
		/// the last of the select methods; the delete methods that follow take the same vintFK and
		/// call the matching spDeleteByFK procedures.
		/// </summary>
		public bool SelectByFKPL_ShPPPaid(int vintFK,
															ref Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();


				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spSelectByFKForCompanyStandardGLByPL_ShPPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				lcmdCommand.Connection = lcnn;
				lcnn.Open();
				rdtCompanyStandardGL.Load(lcmdCommand.ExecuteReader());

				if (rdtCompanyStandardGL.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	


		public bool DeleteByFKCompany(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByCompany";
				lcmdCommand.CommandText = lstrSQLQuery;
				// The value is bound before the connection is attached, which has no effect on the
				// result but keeps the command complete before Open.
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// For vintFK 3 with four matching rows, a reported count of 4 gives true, and a
				// second call for the same value then reports 0 and gives false.
				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_TaxPaid for vintFK. The delete runs
		/// on its own connection with no transaction, so it does not join, and cannot be rolled
		/// back with, a transaction the caller holds elsewhere.
		/// </summary>
		public bool DeleteByFKBS_TaxPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_TaxPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_NetEmployeeNI with vintFK. The result counts
		/// rows as the procedure reports them, so a procedure that touches rows in several
		/// statements reports their combined count.
		/// </summary>
		public bool DeleteByFKBS_NetEmployeeNI(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_NetEmployeeNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_NetEmployerNI for vintFK. A value
		/// that matches nothing gives 0 affected rows and false, not an exception, so false here
		/// can simply mean there was nothing to remove.
		/// </summary>
		public bool DeleteByFKBS_NetEmployerNI(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_NetEmployerNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKBS_EmployeePension(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_EmployeePension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_EmployerPension for vintFK. A
		/// reported count of 2 returns true exactly as a count of 1 would, because only zero is
		/// checked.
		/// </summary>
		public bool DeleteByFKBS_EmployerPension(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_EmployerPension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_StudentLoan with vintFK. Rows already loaded
		/// into a caller's DataTable are not touched, so the caller's copies stay in memory until
		/// it reloads or removes them.
		/// </summary>
		public bool DeleteByFKBS_StudentLoan(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_StudentLoan";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_NetPay for vintFK. Each call looks
		/// up the connection string again through a new clsConnection before opening its
		/// connection.
		/// </summary>
		public bool DeleteByFKBS_NetPay(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_NetPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_SSPRecovery with vintFK. The value is sent
		/// unchecked, so 0 or a negative number reaches the procedure, and the outcome rests on
		/// what it matches.
		/// </summary>
		public bool DeleteByFKBS_SSPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SSPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_SMPRecovery for vintFK. A false
		/// from GetConnectionString still lets the delete run, and the method then returns false
		/// even when rows were removed.
		/// </summary>
		public bool DeleteByFKBS_SMPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SMPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKBS_SMPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SMPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				// ExecuteNonQuery returns only a count and no rows, so nothing from the
				// procedure's output other than that number reaches this method.
				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_SAPRecovery for vintFK. If the
		/// connection cannot be opened, the exception is rethrown before any delete is attempted.
		/// </summary>
		public bool DeleteByFKBS_SAPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SAPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_SAPCompensation with vintFK. The procedure
		/// name is a fixed string, so a missing procedure surfaces as a SqlException at
		/// ExecuteNonQuery rather than as false.
		/// </summary>
		public bool DeleteByFKBS_SAPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SAPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_SPPRecovery for vintFK. No other
		/// method is called first, so any rows that depend on the removed ones are left to the
		/// procedure and the database to handle.
		/// </summary>
		public bool DeleteByFKBS_SPPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_SPPCompensation with vintFK. The boolean
		/// reports only zero or non-zero, so callers needing the exact number of removed rows
		/// cannot get it from this method.
		/// </summary>
		public bool DeleteByFKBS_SPPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_SPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_ASPRecovery for vintFK. For vintFK
		/// 11 with one match, a count of 1 gives true; for a value with no rows, a count of 0 gives
		/// false.
		/// </summary>
		public bool DeleteByFKBS_ASPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_ASPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKBS_ASPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_ASPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_AEODeductions for vintFK. Only a
		/// count of exactly zero is treated as false, so a count of -1 from the procedure also
		/// returns true.
		/// </summary>
		public bool DeleteByFKBS_AEODeductions(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_AEODeductions";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_LoanDeductions with vintFK. This is the last
		/// BS_ delete before the PL_ group, which uses the same steps with PL_ procedure names.
		/// </summary>
		public bool DeleteByFKBS_LoanDeductions(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_LoanDeductions";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_BasicPay for vintFK. This procedure
		/// is separate from any BS_ one, so deleting by a PL_ key leaves rows reachable only
		/// through BS_ procedures to those procedures.
		/// </summary>
		public bool DeleteByFKPL_BasicPay(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_BasicPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPL_TotalGrossPay with vintFK. A value matching
		/// five rows gives a count of 5 and true, and calling SelectByFKPL_TotalGrossPay afterwards
		/// with the same value into an empty table would then return false.
		/// </summary>
		public bool DeleteByFKPL_TotalGrossPay(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_TotalGrossPay";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_EmployerPension for vintFK. This is
		/// distinct from DeleteByFKBS_EmployerPension, and each reaches only its own named
		/// procedure.
		/// </summary>
		public bool DeleteByFKPL_EmployerPension(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_EmployerPension";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKPL_NetEmployerNI(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_NetEmployerNI";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_AEOAdminCharges for vintFK. An
		/// ArgumentException from a connection string the SqlConnection constructor rejects is
		/// passed on by the second catch before any delete runs.
		/// </summary>
		public bool DeleteByFKPL_AEOAdminCharges(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_AEOAdminCharges";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPL_SSPPaid with vintFK. The connection is opened
		/// only once the command is ready, and it is closed after the count is tested.
		/// </summary>
		public bool DeleteByFKPL_SSPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SSPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SMPPaid for vintFK. For vintFK 6
		/// with two matches, a count of 2 gives true, and a later call for 6 gives 0 and false.
		/// </summary>
		public bool DeleteByFKPL_SMPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SMPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKPL_SAPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SAPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SPPPaid for vintFK. With no
		/// transaction of its own, each call stands alone, and two calls cannot be undone together
		/// by this class.
		/// </summary>
		public bool DeleteByFKPL_SPPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SPPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPL_ASPPaid with vintFK. The result is the
		/// GetConnectionString outcome, cleared to false only when the reported count is zero.
		/// </summary>
		public bool DeleteByFKPL_ASPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ASPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SSPRecovery for vintFK. A value
		/// with no rows gives false, so callers can use a false return to tell that nothing was
		/// removed.
		/// </summary>
		public bool DeleteByFKPL_SSPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SSPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKPL_SMPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SMPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SMPCompensation for vintFK. Since
		/// vintFK is an int, any value the caller can pass fits the SQL Int parameter without
		/// conversion.
		/// </summary>
		public bool DeleteByFKPL_SMPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SMPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPL_SAPRecovery with vintFK. Because a fresh
		/// connection is used, the delete cannot see or wait on work the caller has done inside an
		/// uncommitted rtrn beyond what the server's locking imposes.
		/// </summary>
		public bool DeleteByFKPL_SAPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SAPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SAPCompensation for vintFK. A
		/// SqlException raised by the procedure leaves this method at once, so the count test and
		/// the Close below it do not run.
		/// </summary>
		public bool DeleteByFKPL_SAPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SAPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPL_SPPRecovery with vintFK. For vintFK 14 with
		/// one matching row, a count of 1 gives true, and an unmatched value gives false.
		/// </summary>
		public bool DeleteByFKPL_SPPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_SPPCompensation for vintFK. Only
		/// the procedure name differs from the neighbouring delete methods, so a change to the
		/// shared steps must be made in each of them.
		/// </summary>
		public bool DeleteByFKPL_SPPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_SPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKPL_ASPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ASPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_ASPCompensation for vintFK. The
		/// count is read once from ExecuteNonQuery and then used only for the zero test.
		/// </summary>
		public bool DeleteByFKPL_ASPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ASPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByPLSalarayExchange with vintFK. The name keeps
		/// the spelling PLSalarayExchange with no underscore, matching SelectByFKPLSalarayExchange,
		/// and must match the database object exactly.
		/// </summary>
		public bool DeleteByFKPLSalarayExchange(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				// Like the matching select, this procedure name breaks the PL_ pattern, so both
				// strings must change together if the database object is renamed.
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPLSalarayExchange";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByBS_ShPPRecovery for vintFK. For a
		/// value matching two rows, a count of 2 gives true, and the method returns false once none
		/// remain.
		/// </summary>
		public bool DeleteByFKBS_ShPPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_ShPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Calls spDeleteByFKForCompanyStandardGLByBS_ShPPCompensation with vintFK. Any exception
		/// is rethrown with its original type, so callers can catch SqlException separately from
		/// other failures.
		/// </summary>
		public bool DeleteByFKBS_ShPPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByBS_ShPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_ShPPRecovery for vintFK. This runs
		/// on its own connection and returns false when the procedure reports zero affected rows.
		/// </summary>
		public bool DeleteByFKPL_ShPPRecovery(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ShPPRecovery";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		public bool DeleteByFKPL_ShPPCompensation(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ShPPCompensation";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

		/// <summary>
		/// Deletes through spDeleteByFKForCompanyStandardGLByPL_ShPPPaid for vintFK, the last
		/// method in the class. For vintFK 2 with three matches, a count of 3 gives true, and a
		/// repeat call gives 0 and false.
		/// </summary>
		public bool DeleteByFKPL_ShPPPaid(int vintFK)
		{
			bool		lblnSuccess = true;
			string	lstrSQLQuery = "";
			string	lstrConnectionString = "";
			int			lintAffectedRows = 0;

			try
			{
				clsConnection	lclsConnection = new clsConnection();

				lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
				SqlConnection				lcnn = new SqlConnection(lstrConnectionString);
				SqlCommand					lcmdCommand = new SqlCommand();

				lcmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
				lstrSQLQuery = "spDeleteByFKForCompanyStandardGLByPL_ShPPPaid";
				lcmdCommand.CommandText = lstrSQLQuery;
				lcmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				lcmdCommand.Connection = lcnn;
				lcnn.Open();

				lintAffectedRows = lcmdCommand.ExecuteNonQuery();

				if (lintAffectedRows == 0)
				{
					lblnSuccess = false;
				}

				lcnn.Close();
			}
			catch (SqlException SQLex)
			{
				lblnSuccess = false;
				throw SQLex;
			}
			catch (Exception ex)
			{
				lblnSuccess = false;
				throw ex;
			}

			return lblnSuccess;
		}	

	}
}
