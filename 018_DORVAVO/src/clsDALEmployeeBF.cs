/*
 * Reads and writes rows of the employee BF table through stored procedures, with one SqlCommand
 * per call. Methods without a connection argument get a connection string from clsConnection, open
 * their own SqlConnection, run one procedure and close it. The InsertRow and UpdateRow overloads
 * that take a connection and transaction run on the caller's open connection instead, so several
 * writes can share one transaction. Inserts and updates get their procedure parameters from
 * clsDALEmployeeBFParameter.SetParameter. Each method returns true on success and false when
 * nothing was found or changed, and rethrows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	public class clsDALEmployeeBF
	{

		/// <summary>
		/// Loads the row whose key is vintPK into the caller's table through spSelect1EmployeeBF.
		/// The result starts from what GetConnectionString returned, so a false there carries
		/// through, because nothing later sets it back to true.
		/// </summary>
		public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelect1EmployeeBF";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// DataTable.Load merges the reader's rows into whatever the table already holds,
				// so the count below includes rows present before the call. A table passed in with
				// 2 rows gives true even when the procedure returns none.
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0) {
					functionReturnValue = false;
				}
				cnn.Close();

			} catch (SqlException ex) {
				// Failures reach the caller as exceptions, not as a false result.
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Same flow as SelectRow but with no parameter, loading every row spSelectAllEmployeeBF
		/// returns. False means the table ended up empty.
		/// </summary>
		public bool SelectRows(ref DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectAllEmployeeBF";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0) {
					functionReturnValue = false;
				}
				cnn.Close();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Removes the row keyed by vintPK. Returns false when the procedure reports zero rows
		/// affected, for example when no row has that key.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			int intNumOfRowsAffected = 0;
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDelete1EmployeeBF";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteNonQuery returns the procedure's affected-row count, and only an exact 0
				// is treated as failure.
				intNumOfRowsAffected = cmd.ExecuteNonQuery();
				if (intNumOfRowsAffected == 0) {
					functionReturnValue = false;
				}
				cnn.Close();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Runs spDeleteAllEmployeeBF with no filter. An already empty table gives zero affected
		/// rows and so false.
		/// </summary>
		public bool DeleteRows()
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			int intNumOfRowsAffected = 0;
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteAllEmployeeBF";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				intNumOfRowsAffected = cmd.ExecuteNonQuery();
				if (intNumOfRowsAffected == 0) {
					functionReturnValue = false;
				}
				cnn.Close();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Inserts one row on its own connection and hands back the new key through
		/// rintPKRowJustInserted. The result is not tied to an affected-row count, so it is true
		/// whenever GetConnectionString succeeded and nothing threw.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			clsDALEmployeeBFParameter objParms = new clsDALEmployeeBFParameter();
			functionReturnValue = true;
			try {

                                clsConnection objConnectionString = new clsConnection();
                                functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

                                SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertEmployeeBF";
				cmd.CommandText = strSQL;
				objParms.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar returns the first column of the first row. The unboxing cast needs
				// that value to be a boxed int, so a null result or another numeric type such as
				// decimal throws.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				cnn.Close();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}
		/// <summary>
		/// Transactional form of InsertRow. It never opens, closes, commits or rolls back, so the
		/// caller must pass an open connection with rtrn begun on it and decide the outcome
		/// afterwards.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			clsDALEmployeeBFParameter objParms = new clsDALEmployeeBFParameter();
			functionReturnValue = true;
			try {

				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertEmployeeBF";
				cmd.CommandText = strSQL;
				objParms.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires the command's Transaction to match the connection's pending
				// transaction. Leaving it unset on a connection that has one makes ExecuteScalar
				// throw.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}
		/// <summary>
		/// Writes the row's values back with spUpdateEmployeeBF. Returns false when zero rows were
		/// affected, such as when the key no longer exists.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			int intNumOfRowsAffected = 0;
			clsDALEmployeeBFParameter objParms = new clsDALEmployeeBFParameter();
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateEmployeeBF";
				cmd.CommandText = strSQL;
				objParms.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				intNumOfRowsAffected = cmd.ExecuteNonQuery();
				if (intNumOfRowsAffected == 0) {
					functionReturnValue = false;
				}
				cnn.Close();

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Transactional form of UpdateRow with the same rule for zero affected rows. The caller
		/// owns the connection and transaction and completes them afterwards.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			int intNumOfRowsAffected = 0;
			clsDALEmployeeBFParameter objParms = new clsDALEmployeeBFParameter();
			functionReturnValue = true;
			try {

				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateEmployeeBF";
				cmd.CommandText = strSQL;
				objParms.SetParameter(ref cmd, vdrEmployeeBF, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intNumOfRowsAffected = cmd.ExecuteNonQuery();
				if (intNumOfRowsAffected == 0) {
					functionReturnValue = false;
				}

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}
		public bool SelectByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByFKForEmployeeBFByEmployee";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeBF.Load(cmd.ExecuteReader());
				if (rdtEmployeeBF.Rows.Count == 0) {
					functionReturnValue = false;
				}
				cnn.Close();
			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

		/// <summary>
		/// Deletes every row linked to employee vintFK. An employee with no such rows returns
		/// false, so false here does not by itself mean an error.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{

			bool functionReturnValue = false;

			string strSQL = "";
			string strConnectionString = "";
			int intNumOfRowsAffected = 0;
			functionReturnValue = true;
			try {
				clsConnection objConnectionString = new clsConnection();
				functionReturnValue = objConnectionString.GetConnectionString(ref strConnectionString);

				SqlConnection cnn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForEmployeeBFByEmployee";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				intNumOfRowsAffected = cmd.ExecuteNonQuery();
				if (intNumOfRowsAffected == 0) {
					functionReturnValue = false;
				}
				cnn.Close();
			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;
		}
	}
}
