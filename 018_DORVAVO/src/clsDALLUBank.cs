/*
 * Reads and writes the bank lookup table through named stored procedures, one SqlCommand per
 * method. Every method gets its connection string from clsConnection. All but the two overloads
 * that take a connection and transaction open their own SqlConnection inside a using block, so it
 * is disposed even when a call throws. Select methods add results to a typed table the caller
 * passes by ref, delete and update methods judge success by the affected-row count, and inserts
 * return the new key through a ref int. A false result comes from the connection-string lookup or
 * from no rows; database failures leave as exceptions instead.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    public class clsDALLUBank
    {




		/// <summary>
		/// Looks up a bank by name and adds the matching rows to rdtLUBank. The result starts as
		/// whatever GetConnectionString reported and can only be forced to false afterwards, when
		/// the table is empty after loading. It is never set back to true.
		/// </summary>
		public Boolean SelectPKFromBankName(ref dstLUBank.tblLUBankDataTable rdtLUBank, String vstrBankName)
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
				// The square brackets are T-SQL identifier quoting and are accepted as part of the
				// procedure name.
				strSQL = "[spxSelectLUBankPKFromBankName]";
				cmd.CommandText = strSQL;
				// No size is given, so SqlClient sizes the NVarChar from the string. A null
				// vstrBankName leaves Value null, and ADO.NET then omits the parameter from the
				// call, so the procedure's default applies or it fails for a missing parameter.
				cmd.Parameters.Add("@strBankName", SqlDbType.NVarChar).Value = vstrBankName;
				cmd.Connection = cnn;
				cnn.Open();
				// Load adds to the rows already in the table rather than replacing them, and where
				// the table has a primary key a loaded row with a matching key updates the
				// existing row.
				rdtLUBank.Load(cmd.ExecuteReader());

				// This counts every row in the table, not just those just loaded. A table already
				// holding 3 rows stays at 3 when the procedure returns nothing, and the method
				// still returns true.
				if (rdtLUBank.Rows.Count == 0) { bolReturnValue = false; };
				cnn.Close();
				}
			}
            catch (SqlException tmpSQLexception)
            {
                bolReturnValue = false;
                // Any failure, including one from GetConnectionString or Open, leaves the method
                // as an exception, so callers must catch errors rather than rely on the return
                // value.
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
		/// Follows the same flow as SelectPKFromBankName but filters by sort code and takes the
		/// table as its second argument.
		/// </summary>
		public Boolean SelectLUBankWherestrBankSortCodeEquals(String vstrBankSortCode, ref dstLUBank.tblLUBankDataTable rdtLUBank)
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
				strSQL = "spxSelectLUBankWherestrBankSortCodeEquals";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@strBankSortCode", SqlDbType.NVarChar).Value = vstrBankSortCode;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUBank.Load(cmd.ExecuteReader());

				if (rdtLUBank.Rows.Count == 0) { bolReturnValue = false; };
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
		/// Fetches a single bank by key, sent as a 32-bit Int parameter.
		/// </summary>
		public Boolean SelectRow(int vintPK, ref dstLUBank.tblLUBankDataTable rdtLUBank)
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
				strSQL = "spSelect1LUBank";
				cmd.CommandText = strSQL;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUBank.Load(cmd.ExecuteReader());

				if (rdtLUBank.Rows.Count == 0) { bolReturnValue = false; };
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
		/// Loads every bank through a procedure with no parameters. It returns false only when the
		/// table still has no rows afterwards.
		/// </summary>
		public Boolean SelectRows(ref dstLUBank.tblLUBankDataTable rdtLUBank)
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
				strSQL = "spSelectAllLUBank";
				cmd.CommandText = strSQL;
				cmd.Connection = cnn;
				cnn.Open();
				rdtLUBank.Load(cmd.ExecuteReader());

				if (rdtLUBank.Rows.Count == 0) { bolReturnValue = false; };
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
        /// Deletes the bank with key vintPK. Deleting key 7 when no such row exists gives 0
        /// affected rows and returns false, while a database error throws.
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
                strSQL = "spDelete1LUBank";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                // Only exactly 0 counts as failure. If the procedure turns NOCOUNT on,
                // ExecuteNonQuery returns -1 and the method reports true whether or not a row was
                // removed.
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
        /// Runs the parameterless spDeleteAllLUBank and returns false when it reports 0 affected
        /// rows.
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
                strSQL = "spDeleteAllLUBank";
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
        /// Inserts vdrLUBank on its own connection. clsDALLUBankParameter fills the command's
        /// parameters from the row for the Insert operation, and the procedure must return the new
        /// key in the first column of its first row. No row count is checked, so the result is the
        /// connection-string result unless something throws.
        /// </summary>
        public Boolean InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			clsDALLUBankParameter objClsDALLUBankParameter = new clsDALLUBankParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUBank";
				cmd.CommandText = strSQL;
				objClsDALLUBankParameter.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// The unboxing cast needs that value to be an int. A null or DBNull result, or a
				// value of another numeric type such as decimal, throws, and rintPKRowJustInserted
				// then keeps its old value.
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
		/// This transactional variant runs on a connection and transaction the caller supplies and
		/// owns; the connection must already be open. Nothing here opens, closes, commits or
		/// disposes either one, and the result is true unless an exception is thrown.
		/// </summary>
		public Boolean InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			clsDALLUBankParameter objClsDALLUBankParameter = new clsDALLUBankParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertLUBank";
				cmd.CommandText = strSQL;
				objClsDALLUBankParameter.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless Transaction refers to it, so this assignment is required whenever rtrn is
				// active.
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
		/// Updates the row the procedure matches from the parameters set for Update, using its own
		/// connection. It returns false when no row was changed.
		/// </summary>
		public Boolean UpdateRow(dstLUBank.tblLUBankRow vdrLUBank)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			String strConnection = String.Empty;
			int intRowsAffected = 0;
			clsDALLUBankParameter objClsDALLUBankParameter = new clsDALLUBankParameter();
			try
			{
				clsConnection objConnection = new clsConnection();
				bolReturnValue = objConnection.GetConnectionString(ref strConnection);
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUBank";
				cmd.CommandText = strSQL;
				objClsDALLUBankParameter.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Update);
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
		/// Works like the other UpdateRow but on the caller's connection and transaction. A false
		/// result rolls nothing back, so the caller decides whether to continue or abort rtrn.
		/// </summary>
		public Boolean UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean bolReturnValue = true;
			String strSQL = String.Empty;
			int intRowsAffected = 0;
			clsDALLUBankParameter objClsDALLUBankParameter = new clsDALLUBankParameter();
			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateLUBank";
				cmd.CommandText = strSQL;
				objClsDALLUBankParameter.SetParameter(ref cmd, vdrLUBank, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				intRowsAffected = cmd.ExecuteNonQuery();

				if (intRowsAffected == 0) { bolReturnValue = false; };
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
	}
}
