/*
 * Reads and writes company AE letter rows through stored procedures on SQL Server, one public
 * method per procedure. Each method without connection parameters gets a connection string from
 * clsConnection, opens its own SqlConnection, runs one command and closes it. Select methods load
 * result rows into the caller's typed DataTable, delete and update methods check the affected-row
 * count, and insert methods return the new key from ExecuteScalar. Column binding for insert and
 * update is handed to clsDALCompanyAELettersParameter.SetParameter. The overloads that take a
 * connection and a transaction run inside the caller's transaction, so the caller opens, commits
 * and closes. The class keeps no state, so calls can come in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
  /// <summary>
  /// Stateless data-access class: every method builds a new SqlCommand, and the bool result reports
  /// "no rows found or affected" or the connection-string lookup outcome, while errors reach the
  /// caller as rethrown exceptions.
  /// </summary>
  public class clsDALCompanyAELetters
	{
		/// <summary>
		/// Loads the row whose key is vintPK through spSelect1CompanyAELetters into
		/// rdtCompanyAELetters and returns false when the table holds no rows afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, 
								ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				// The lookup's bool becomes the starting return value, and nothing below sets it
				// back to true, so a false lookup stays false even if the query succeeds.
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelect1CompanyAELetters";
				cmmCommand.CommandText = venmSQL;
				// The procedure parameter is named @lngPK and typed as Int, so vintPK is sent as a
				// 32-bit integer under that exact name.
				cmmCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				// Load adds the reader's rows to whatever the caller's table already holds rather
				// than replacing it.
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				// Rows.Count counts the whole table, including rows present before this call, so a
				// non-empty table passed in gives true even when the key matches nothing.
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				// Both catch blocks rethrow, so the false assigned just above never reaches a
				// caller; a failure shows up only as an exception.
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;

		}

		/// <summary>
		/// Loads every row returned by spSelectAllCompanyAELetters, which takes no parameters, and
		/// returns false when the table ends up empty.
		/// </summary>
		public bool SelectRows( ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectAllCompanyAELetters";
				cmmCommand.CommandText = venmSQL;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;

		}

		/// <summary>
		/// Deletes the row keyed by vintPK through spDelete1CompanyAELetters and reports whether
		/// the server counted any affected rows.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDelete1CompanyAELetters";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				// ExecuteNonQuery returns the server's affected-row count; if the procedure
				// suppresses counts it returns -1, which the zero check below treats as success.
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				// For example, deleting an existing key gives 1 and returns true, while a key that
				// no longer exists gives 0 and returns false.
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes every row through spDeleteAllCompanyAELetters; an already empty table gives 0
		/// affected rows, so the method returns false.
		/// </summary>
		public bool DeleteRows()
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteAllCompanyAELetters";
				cmmCommand.CommandText = venmSQL;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Inserts one row on a connection of its own and writes the new key into
		/// rintPKRowJustInserted. The bool result is the connection-string lookup outcome, because
		/// no row count is checked here.
		/// </summary>
		public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters
							, ref int rintPKRowJustInserted)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			// The parameter helper is created outside the try block, so a failure in its
			// constructor is not caught by the handlers below.
			clsDALCompanyAELettersParameter vobjClass = new clsDALCompanyAELettersParameter();

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spInsertCompanyAELetters";
				cmmCommand.CommandText = venmSQL;

				// SetParameter receives the command by ref and fills its Parameters from the typed
				// row; the Insert operation value tells it which set of parameters to build.
				vobjClass.SetParameter(ref cmmCommand
										, vdrCompanyAELetters
										, clsEnum.enmSQLOperation.Insert);

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				// The unboxing cast requires the procedure's first column of the first row to be a
				// boxed int. For example, a null result or a decimal key throws, and the catch
				// blocks rethrow it, leaving rintPKRowJustInserted unchanged.
				rintPKRowJustInserted = ((int)(cmmCommand.ExecuteScalar()));
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}

				return vblnSuccess;
		}

		/// <summary>
		/// Transactional insert: runs spInsertCompanyAELetters on the caller's open connection
		/// inside rtrn and neither opens, commits nor closes anything. Because vblnSuccess only
		/// turns false on the rethrowing paths, any normal return is true.
		/// </summary>
		public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters
							, ref int rintPKRowJustInserted
							, ref SqlConnection rcnn
							, ref SqlTransaction rtrn)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			clsDALCompanyAELettersParameter vobjClass = new clsDALCompanyAELettersParameter();

			try
			{
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spInsertCompanyAELetters";
				cmmCommand.CommandText = venmSQL;

				vobjClass.SetParameter(ref cmmCommand
										, vdrCompanyAELetters
										, clsEnum.enmSQLOperation.Insert);

				cmmCommand.Connection = rcnn;
				// ADO.NET requires a command on a connection with a pending local transaction to
				// carry that transaction, and rtrn must belong to rcnn; otherwise ExecuteScalar
				// throws InvalidOperationException.
				cmmCommand.Transaction = rtrn;
				// Same int cast rule as the standalone insert. The key is visible to other
				// commands in the same transaction before commit.
				rintPKRowJustInserted = ((int)(cmmCommand.ExecuteScalar()));
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}

				return vblnSuccess;
		}

		/// <summary>
		/// Updates one row through spUpdateCompanyAELetters, binding columns with the Update
		/// operation, and returns false when the server reports zero affected rows.
		/// </summary>
		public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			clsDALCompanyAELettersParameter vobjClass = new clsDALCompanyAELettersParameter();

			try
			{
				// As in the selects, a false connection-string lookup carries through to the
				// return value even when the update affects rows.
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spUpdateCompanyAELetters";
				cmmCommand.CommandText = venmSQL;

                // The Update operation lets SetParameter bind a different parameter set from
                // Insert against the same row type.
                vobjClass.SetParameter(ref cmmCommand
                                    , vdrCompanyAELetters
                                    , clsEnum.enmSQLOperation.Update);

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				// Zero means no stored row matched what the procedure was given; the row's values
				// are sent as they stand.
				if(vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Transactional update on the caller's connection and transaction. It returns false only
		/// when zero rows are affected, and leaves commit or rollback of rtrn to the caller.
		/// </summary>
		public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters
							, ref SqlConnection rcnn
							, ref SqlTransaction rtrn)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			int vintRowsAffected = 0;
            clsDALCompanyAELettersParameter vobjClass = new clsDALCompanyAELettersParameter();

			try
			{
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spUpdateCompanyAELetters";

				cmmCommand.CommandText = venmSQL;

                vobjClass.SetParameter(ref cmmCommand
                                    , vdrCompanyAELetters
                                    , clsEnum.enmSQLOperation.Update);

				cmmCommand.Connection = rcnn;
				// The transaction is attached before execution, for the same ADO.NET rule that
				// applies to the transactional insert.
				cmmCommand.Transaction = rtrn;
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		public bool SelectByFKPensionFund(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				// The procedure name picks which foreign key column the filter applies to; the
				// parameter name stays @lngFK in every variant.
				venmSQL = "spSelectByFKForCompanyAELettersByPensionFund";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Loads the letters for one company key through spSelectByFKForCompanyAELettersByCompany;
		/// false when the caller's table ends up empty.
		/// </summary>
		public bool SelectByFKCompany(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectByFKForCompanyAELettersByCompany";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Loads the letters tied to one general AE query key; rows are added to any already in the
		/// table.
		/// </summary>
		public bool SelectByFKGeneralAEQueries(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectByFKForCompanyAELettersByGeneralAEQueries";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Loads the letters tied to one signatory key; same merge and empty-table rules as the
		/// other foreign key selects.
		/// </summary>
		public bool SelectByFKSignatoryAELetters(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectByFKForCompanyAELettersBySignatoryAELetters";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Loads the letters tied to one opt-out key through
		/// spSelectByFKForCompanyAELettersByEmpOptOut.
		/// </summary>
		public bool SelectByFKEmpOptOut(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectByFKForCompanyAELettersByEmpOptOut";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Loads the letters tied to one opt-in key through
		/// spSelectByFKForCompanyAELettersByEmpOptIn.
		/// </summary>
		public bool SelectByFKEmpOptIn(int vintFK
									, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";

			try
			{
				vblnSuccess = new clsConnection().GetConnectionString(ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL = "spSelectByFKForCompanyAELettersByEmpOptIn";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				rdtCompanyAELetters.Load(cmmCommand.ExecuteReader());
				if (rdtCompanyAELetters.Rows.Count == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
				return vblnSuccess;
		}

		/// <summary>
		/// Deletes every letter row whose pension fund foreign key equals vintFK, and may remove
		/// many rows in one call. A key with no letters gives 0 and returns false; for example, a
		/// key with three letters gives 3 and returns true.
		/// </summary>
		public bool DeleteByFKPensionFund(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersByPensionFund";
				cmmCommand.CommandText = venmSQL;
				// The six DeleteByFK methods share this @lngFK parameter and differ only in the
				// procedure named above.
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes all letters for one company key on a connection of its own; it has no
		/// transactional overload, so it commits on its own.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersByCompany";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes all letters for one general AE query key; false when the server reports no rows
		/// removed.
		/// </summary>
		public bool DeleteByFKGeneralAEQueries(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersByGeneralAEQueries";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes all letters for one signatory key; the result depends only on the affected-row
		/// count and the connection-string lookup.
		/// </summary>
		public bool DeleteByFKSignatoryAELetters(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersBySignatoryAELetters";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes all letters for one opt-out key through
		/// spDeleteByFKForCompanyAELettersByEmpOptOut.
		/// </summary>
		public bool DeleteByFKEmpOptOut(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersByEmpOptOut";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

		/// <summary>
		/// Deletes all letters for one opt-in key through
		/// spDeleteByFKForCompanyAELettersByEmpOptIn; zero affected rows returns false.
		/// </summary>
		public bool DeleteByFKEmpOptIn(int vintFK)
		{
			bool vblnSuccess = true;
			string venmSQL = "";
			string vstrConnectionString = "";
			int vintRowsAffected = 0;
			try
			{
				vblnSuccess = new clsConnection().GetConnectionString( ref vstrConnectionString);
				SqlConnection cnnConnection = new SqlConnection(vstrConnectionString);
				SqlCommand cmmCommand = new SqlCommand();
				cmmCommand.CommandType = CommandType.StoredProcedure;

				venmSQL ="spDeleteByFKForCompanyAELettersByEmpOptIn";
				cmmCommand.CommandText = venmSQL;
				cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmmCommand.Connection = cnnConnection;
				cnnConnection.Open();
				vintRowsAffected = cmmCommand.ExecuteNonQuery();
				if (vintRowsAffected == 0)
				{
					vblnSuccess = false;
				}
				cnnConnection.Close();
			}
			catch (SqlException exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			catch (Exception exc)
			{
				vblnSuccess = false;
				throw exc;
			}
			return vblnSuccess;
		}

	}
}
