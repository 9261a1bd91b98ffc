/*
 * Reads and writes rows of the EmployeeAEO table through named stored procedures, filling or
 * taking rows of the typed dstEmployeeAEO dataset. Apart from the two transaction overloads, each
 * method asks clsConnection for a connection string and wraps its own SqlConnection in a using
 * block. That using block disposes the connection even when an exception leaves it. Insert and
 * update build their parameters through clsDALEmployeeAEOParameter.SetParameter with an operation
 * flag, while selects and deletes add one integer parameter themselves. The bool result turns
 * false on an empty table or zero affected rows, and every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	///<summary>
	///This is the DAL class for EmployeeAEO table - there will be specific SPs here as requried.
	///</summary>
	public class clsDALEmployeeAEO
	{
		public bool SelectRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelect1EmployeeAEO";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// Load appends to rows already in the table and merges rows with the same primary
				// key. The empty check therefore covers the table as a whole, not just this call's
				// rows.
				rdtEmployeeAEO.Load(cmd.ExecuteReader());

				if (rdtEmployeeAEO.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		/// <summary>
		/// Loads every row from spSelectAllEmployeeAEO with no parameters; an empty table
		/// afterwards gives false.
		/// </summary>
		public bool SelectRows(ref DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectAllEmployeeAEO";
			string cnstrng = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);
				// open connection
				using (SqlConnection cnn = new SqlConnection(cnstrng))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeAEO.Load(cmd.ExecuteReader());

				if (rdtEmployeeAEO.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		/// <summary>
		/// Deletes by key through spDelete1EmployeeAEO. Only an affected count of exactly zero
		/// makes the result false; any other count keeps the connection-string flag.
		/// </summary>
		public bool DeleteRow(Int32 vintPK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDelete1EmployeeAEO";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}

			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Runs spDeleteAllEmployeeAEO with no parameters and applies the same zero-count rule as
		/// DeleteRow.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteAllEmployeeAEO";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}

			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;

		}

		/// <summary>
		/// Inserts one row on its own connection and passes the new key back through
		/// rintPKRowJustInserted. No count is checked, so the returned bool equals
		/// GetConnectionString's result, and insert failures appear only as exceptions.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref Int32 rintPKRowJustInserted)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spInsertEmployeeAEO";
			string cnstrng = "";

			clsDALEmployeeAEOParameter objclsDALEmployeeAEOParameter = new
			 clsDALEmployeeAEOParameter();

			try
			{
				//call this everytime - no harm ok not - waste of performance
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);

				// open connection
				using (SqlConnection cnn = new SqlConnection(cnstrng))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				// All procedure parameters are added by SetParameter from the row, with the Insert
				// flag selecting the insert form.
				objclsDALEmployeeAEOParameter.SetParameter(ref cmd, vdrEmployeeAEO, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// The scalar must be a boxed Int32 for this cast. A null or a differently typed
				// number throws before the assignment, leaving the caller's key variable as it
				// was.
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Inserts inside the caller's transaction: rcnn must be open and rtrn begun on it. The
		/// caller alone commits, rolls back and closes. The result is true whenever no exception is
		/// thrown.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spInsertEmployeeAEO";

			clsDALEmployeeAEOParameter objclsDALEmployeeAEOParameter = new
			 clsDALEmployeeAEOParameter();

			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALEmployeeAEOParameter.SetParameter(ref cmd, vdrEmployeeAEO, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with a pending local transaction to
				// carry that transaction, or execution fails.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Updates the row on its own connection, with SetParameter building the parameters under
		/// the Update flag. Zero affected rows, or a failed connection-string lookup, gives false.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spUpdateEmployeeAEO";
			string cnstrng = "";
			Int64 lngEffected = 0;

			clsDALEmployeeAEOParameter objclsDALEmployeeAEOParameter = new
			 clsDALEmployeeAEOParameter();

			try
			{
				//call this everytime - no harm ok not - waste of performance
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);

				// open connection
				using (SqlConnection cnn = new SqlConnection(cnstrng))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALEmployeeAEOParameter.SetParameter(ref cmd, vdrEmployeeAEO, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Transaction variant of UpdateRow with the same ownership rules as the insert overload.
		/// It returns false only when zero rows are affected.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spUpdateEmployeeAEO";
			Int64 lngEffected = 0;

			clsDALEmployeeAEOParameter objclsDALEmployeeAEOParameter = new
			 clsDALEmployeeAEOParameter();

			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALEmployeeAEOParameter.SetParameter(ref cmd, vdrEmployeeAEO, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;

		}

		public bool SelectByFKEmployee(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectByFKForEmployeeAEOByEmployee";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeAEO.Load(cmd.ExecuteReader());

				if (rdtEmployeeAEO.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		/// <summary>
		/// Same as SelectByFKEmployee but calls spSelectByFKForEmployeeAEOByLUAEO.
		/// </summary>
		public bool SelectByFKLUAEO(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectByFKForEmployeeAEOByLUAEO";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeAEO.Load(cmd.ExecuteReader());

				if (rdtEmployeeAEO.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		public bool DeleteByFKEmployee(Int32 vintFK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteByFKForEmployeeAEOByEmployee";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;
		}

		public bool SelectByEnumAEO(Int32 venm, ref DORVAVO.Datasets.Standard.dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectByEnumForEmployeeAEOByAEO";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
				cmd.Connection = cnn;
				cnn.Open();
				rdtEmployeeAEO.Load(cmd.ExecuteReader());

				if (rdtEmployeeAEO.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				var x = rdtEmployeeAEO.GetErrors();
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		public bool DeleteByFKLUAEO(Int32 vintFK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteByFKForEmployeeAEOByLUAEO";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				using (SqlConnection cnn = new SqlConnection(strConnString))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;
		}

	}
}
