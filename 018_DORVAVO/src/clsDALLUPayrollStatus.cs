/*
 * Reads and writes the payroll status lookup table, each method wrapping one named stored
 * procedure. Connection strings come from clsConnection. Most methods open and dispose their own
 * SqlConnection, while the insert and update overloads that take a connection and transaction run
 * on the caller's. Reads fill a typed table passed by ref, writes report whether any row was
 * affected, and inserts hand back the new key through a ref int. A false return comes from the
 * connection-string lookup or from an empty result, and any database or conversion failure is
 * rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    public class clsDALLUPayrollStatus
    {




		/// <summary>
		/// Finds a payroll status by its text and appends the matching rows to rdtLUPayrollStatus.
		/// The return value begins as GetConnectionString's result and can only drop to false,
		/// which happens when the table holds no rows after loading.
		/// </summary>
		public Boolean SelectPKFromPayrollStatus(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus, String vstrPayrollStatus)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "[spxSelectLUPayrollStatusPKFromPayrollStatus]";
				cmd.CommandText = strSQL;
				// With a null vstrPayrollStatus the Value is null, which SqlClient leaves out of
				// the call, so the procedure sees its own default or raises a missing-parameter
				// error.
				cmd.Parameters.Add("@strPayrollStatus", SqlDbType.NVarChar).Value = vstrPayrollStatus;
				cmd.Connection = cnn;
				cnn.Open();
				// Rows are added to what the table already contains. A loaded row whose primary
				// key matches an existing one updates that row instead of adding a new one.
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());

				// The test is on the whole table. If the table held 2 rows before the call and the
				// procedure returns 0, the count is still 2 and the result stays true.
				if (rdtLUPayrollStatus.Rows.Count == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
            {
                bolReturnValue = false;
                throw ex;
            }
			return bolReturnValue;
		}

		/// <summary>
		/// Loads one status by its 32-bit integer key into the caller's table, returning false when
		/// the table is empty afterwards.
		/// </summary>
		public Boolean SelectRow(int vintPK, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelect1LUPayrollStatus";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());

				if (rdtLUPayrollStatus.Rows.Count == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
			catch (Exception ex)
			{
                DataRow[] rdrError = rdtLUPayrollStatus.GetErrors();
			    bolReturnValue = false;
				// The exception propagates to the caller, so a database failure is never reported
				// as a plain false.
				throw ex;
			}
			return bolReturnValue;
		}

		/// <summary>
		/// Loads all statuses through a parameterless procedure. It returns false only if the table
		/// is still empty afterwards.
		/// </summary>
		public Boolean SelectRows(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectAllLUPayrollStatus";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());

				if (rdtLUPayrollStatus.Rows.Count == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
			catch (Exception ex)
			{
                DataRow[] rdrError = rdtLUPayrollStatus.GetErrors();
			    bolReturnValue = false;
				throw ex;
			}
			return bolReturnValue;
		}

		/// <summary>
		/// Removes the status with key vintPK. For a key with no row the procedure affects 0 rows
		/// and the method returns false.
		/// </summary>
		public Boolean DeleteRow(int vintPK)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			int intRowsAffected = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDelete1LUPayrollStatus";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				// ExecuteNonQuery returns -1 when the procedure suppresses row counts. That value
				// is not 0, so it reads as success.
				if (intRowsAffected == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
            {
                bolReturnValue = false;
                throw ex;
            }
			return bolReturnValue;
		}

		/// <summary>
		/// Runs spDeleteAllLUPayrollStatus with no parameters and returns false when it reports 0
		/// affected rows.
		/// </summary>
		public Boolean DeleteRows()
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			int intRowsAffected = 0;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteAllLUPayrollStatus";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if (intRowsAffected == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
            {
                bolReturnValue = false;
                throw ex;
            }
			return bolReturnValue;
		}

		/// <summary>
		/// Inserts one status row, with clsDALLUPayrollStatusParameter mapping the row onto the
		/// Insert parameters, then reads the new key back as a scalar.
		/// </summary>
		public Boolean InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			clsDALLUPayrollStatusParameter objClsDALLUPayrollStatusParameter = new clsDALLUPayrollStatusParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUPayrollStatus";
				cmd.CommandText = strSQL;
				objClsDALLUPayrollStatusParameter.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar yields the first column of the first row, and it must be a boxed
				// int. Null, DBNull or a value of another numeric type fails the unboxing cast,
				// and the ref argument keeps its old value.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
            {
                bolReturnValue = false;
                throw ex;
            }
			return bolReturnValue;
		}

		/// <summary>
		/// Runs the same insert on the caller's open connection and transaction, so several writes
		/// can commit or roll back together. This method opens, closes and commits nothing.
		/// </summary>
		public Boolean InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			clsDALLUPayrollStatusParameter objClsDALLUPayrollStatusParameter = new clsDALLUPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUPayrollStatus";
				cmd.CommandText = strSQL;
				objClsDALLUPayrollStatusParameter.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// Without this assignment SqlClient throws when the connection has an active local
				// transaction, because every command on it must be enlisted in that transaction.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
			}
             catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
			{
				bolReturnValue = false;
				throw ex;
			}
			return bolReturnValue;
		}

		/// <summary>
		/// Updates a status through its own connection and returns false when the procedure changes
		/// no row, for example when the key it receives matches nothing.
		/// </summary>
		public Boolean UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			int intRowsAffected = 0;
			clsDALLUPayrollStatusParameter objClsDALLUPayrollStatusParameter = new clsDALLUPayrollStatusParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUPayrollStatus";
				cmd.CommandText = strSQL;
				objClsDALLUPayrollStatusParameter.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				intRowsAffected = cmd.ExecuteNonQuery();

				if (intRowsAffected == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
            catch (Exception ex)
			{
				bolReturnValue = false;
				throw ex;
			}
			return bolReturnValue;
		}

		/// <summary>
		/// In this transactional update a 0-row result only returns false and leaves rtrn
		/// untouched, so the caller decides whether to roll back.
		/// </summary>
		public Boolean UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			int intRowsAffected = 0;
			clsDALLUPayrollStatusParameter objClsDALLUPayrollStatusParameter = new clsDALLUPayrollStatusParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUPayrollStatus";
				cmd.CommandText = strSQL;
				objClsDALLUPayrollStatusParameter.SetParameter(ref cmd, vdrLUPayrollStatus, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();

				if (intRowsAffected == 0) { bolReturnValue = false; };
			}
			catch (SqlException)
			{
				bolReturnValue = false;
				// The bare throw rethrows the same exception object with its original stack trace.
				throw;
			}
			catch (Exception)
			{
				bolReturnValue = false;
				throw;
			}
			return bolReturnValue;
		}





		public Boolean SelectByEnumlngenm(int venm, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;

			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByEnumForLUPayrollStatusBylngenm";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUPayrollStatus.Load(cmd.ExecuteReader());

				// As with the other reads, this judges the table's total row count after loading,
				// so rows left from an earlier call keep the result true.
				if (rdtLUPayrollStatus.Rows.Count == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                throw tmpSQLexception;
            }
			catch (Exception ex)
			{
                DataRow[] rdrError = rdtLUPayrollStatus.GetErrors();
			    bolReturnValue = false;
				throw ex;
			}
			return bolReturnValue;
		}
	}
}
