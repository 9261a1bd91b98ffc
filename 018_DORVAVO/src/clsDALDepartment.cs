/*
 * Runs department-related SQL Server stored procedures and reports each outcome as a Boolean.
 * Every method except the two transactional overloads gets a connection string from clsConnection,
 * opens its own SqlConnection inside a using block and closes it before returning. The overloads
 * that take a connection and transaction leave opening, committing and closing to the caller.
 * Select methods fill a caller-supplied typed DataTable through DataTable.Load, delete and update
 * methods check the affected-row count, and insert and update pass a whole row to
 * clsDALDepartmentParameter for parameter binding. Every catch rethrows, so a returned false only
 * comes from an empty result, a zero count or GetConnectionString, never from a failure.
 */
#region Namespaces
using System;
using System.Data;
using System.Data.SqlClient;
#endregion

namespace DORVAVO
{
	/// <summary>
	/// The class has no fields, so each call depends only on its arguments and on the connection it
	/// opens or is given.
	/// </summary>
	public class clsDALDepartment
	{
		#region         Non-SQL Functions/Methods
		#region                 SelectNoneByFKCompany
		/// <summary>
		/// Loads the rows that spxSelectDepartmentNoneByFKCompany returns for company key vintFK
		/// into rdtDepartment. The table must already exist because Load is called on it directly;
		/// a null table throws only after the connection has been opened.
		/// </summary>
		public Boolean SelectNoneByFKCompany(Int32 vintFK, 
			ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			try  // to execute query.
			{
				// Configure ADO.NET Objects            
				clsConnection objConnection = new clsConnection();
				// The flag starts as GetConnectionString's result, and later steps can only turn
				// it false. A false here is therefore still returned even when rows load, and the
				// query runs anyway.
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Declaring the connection in a using block disposes it, and so closes it, even
				// when ExecuteReader or Load throws before the explicit Close below.
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				// With StoredProcedure, CommandText is a procedure name and parameters bind by
				// name, so "@lngFK" must match the procedure's declared parameter exactly.
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spxSelectDepartmentNoneByFKCompany";
				cmm.CommandText = strStoredProcedureName;
				// Add sql parameters...
				cmm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = 
					vintFK;

				cmm.Connection = cnn;
				cnn.Open();
				// Load appends to whatever rdtDepartment already holds, or merges by primary key
				// if the table defines one, so callers that want only this query's rows should
				// pass an empty table.
				rdtDepartment.Load(cmm.ExecuteReader());
				// The count covers the whole table, not just this load. A table that already held
				// 3 rows returns true even if the procedure returned none, while an empty table
				// plus an empty result returns false.
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// On this path the exception reaches the caller and no Boolean is returned.
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 SelectRow
		/// <summary>
		/// Fetches the rows returned for primary key vintPK into rdtDepartment. With an empty table
		/// on entry, false means no row matched the key.
		/// </summary>
		public Boolean SelectRow(Int32 vintPK, 
			ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spSelect1Department";
				// Create Stored Procedure
				cmm.CommandText = strStoredProcedureName;
				// Create the Sql Parameters that will be needed
				cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = 
					vintPK;

				cmm.Connection = cnn;
				cnn.Open();
				rdtDepartment.Load(cmm.ExecuteReader());
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				// get the results of loading dataset for exception handler.
				DataRow[] rdrErrors = rdtDepartment.GetErrors();
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 SelectRows
		/// <summary>
		/// Takes no parameters and runs spSelectAllDepartment, with the same load-and-count rules
		/// as the keyed selects.
		/// </summary>
		public Boolean SelectRows(ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spSelectAllDepartment";
				cmm.CommandText = strStoredProcedureName;
				cmm.Connection = cnn;
				cnn.Open();
				rdtDepartment.Load(cmm.ExecuteReader());
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				// get the results of loading dataset for exception handler.
				DataRow[] rdrErrors = rdtDepartment.GetErrors();
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 DeleteRow
		/// <summary>
		/// Deletes through spDelete1Department using the key vintPK on a private connection, and
		/// reports the outcome from the affected-row count.
		/// </summary>
		public Boolean DeleteRow(Int32 vintPK)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects            
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spDelete1Department";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = 
					vintPK;

				cmm.Connection = cnn;
				cnn.Open();
				// determine how many rows were deleted.
				intRowsAffected = cmm.ExecuteNonQuery();
				// Only a count of exactly zero gives false. Deleting one row for vintPK = 42
				// returns true, and a count of -1, which ExecuteNonQuery reports when the
				// procedure turns row counting off, is also treated as success.
				if (intRowsAffected == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 DeleteRows
		/// <summary>
		/// Runs the delete-all procedure with no parameters. If the table is already empty,
		/// ExecuteNonQuery returns 0 and the method returns false, so false here does not signal an
		/// error.
		/// </summary>
		public Boolean DeleteRows()
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects            
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spDeleteAllDepartment";
				cmm.CommandText = strStoredProcedureName;
				cmm.Connection = cnn;
				cnn.Open();
				// determine how many rows were deleted.
				intRowsAffected = cmm.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 InsertRow
		/// <summary>
		/// Inserts vdrDepartment on a private connection and writes the new key into
		/// rintPKRowJustInserted. The key is only written if ExecuteScalar succeeds, so after an
		/// exception the caller's variable keeps its old value.
		/// </summary>
		public Boolean InsertRow(Datasets.Standard.dstDepartment.tblDepartmentRow vdrDepartment, 
			ref Int32 rintPKRowJustInserted)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			// SetParameter receives the command by ref together with the operation kind, which
			// lets the same helper serve both the insert and the update paths.
			clsDALDepartmentParameter objParm = new clsDALDepartmentParameter();

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects            
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spInsertDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				objParm.SetParameter(ref cmm, vdrDepartment, 
					clsEnum.enmSQLOperation.Insert);

				cmm.Connection = cnn;
				cnn.Open();
				// ExecuteScalar returns the first column of the first row the procedure produces,
				// and the unboxing cast needs that value to be an Int32. A procedure that returns
				// no row (null) or a decimal key throws here instead of returning.
				rintPKRowJustInserted = (int) cmm.ExecuteScalar();
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}

		/// <summary>
		/// Runs the same insert on the caller's connection and transaction, which must already be
		/// open and begun. Nothing here opens, commits, rolls back or closes, so the caller decides
		/// whether the insert persists.
		/// </summary>
		public Boolean InsertRow(Datasets.Standard.dstDepartment.tblDepartmentRow vdrDepartment, 
			ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			clsDALDepartmentParameter objParm = new clsDALDepartmentParameter();
			try  // to execute query.
			{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spInsertDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				objParm.SetParameter(ref cmm, vdrDepartment, 
					clsEnum.enmSQLOperation.Insert);

				cmm.Connection = rcnn;
				// SqlClient rejects a command on a connection with a pending local transaction
				// unless the command's Transaction is that transaction, so the call cannot run
				// without this assignment.
				cmm.Transaction = rtrn;
				rintPKRowJustInserted = (int) cmm.ExecuteScalar();
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}


		#endregion
		#region                 UpdateRow
		/// <summary>
		/// Updates through spUpdateDepartment on a private connection. False means the procedure
		/// reported zero affected rows, such as when nothing matched the row's values.
		/// </summary>
		public Boolean UpdateRow(Datasets.Standard.dstDepartment.tblDepartmentRow vdrDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;
			clsDALDepartmentParameter objParm = new clsDALDepartmentParameter();

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects            
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				strStoredProcedureName = "spUpdateDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				objParm.SetParameter(ref cmm, vdrDepartment, 
					clsEnum.enmSQLOperation.Update);

				cmm.Connection = cnn;
				cnn.Open();
				// determine how many rows were updated.
				intRowsAffected = cmm.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}

		/// <summary>
		/// Runs the same update inside the caller's transaction. A false result rolls nothing back,
		/// so the caller must check it before committing.
		/// </summary>
		public Boolean UpdateRow(Datasets.Standard.dstDepartment.tblDepartmentRow vdrDepartment, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			int intRowsAffected = 0;
			clsDALDepartmentParameter objParm = new clsDALDepartmentParameter();

			try  // to execute query.
			{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				strStoredProcedureName = "spUpdateDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				objParm.SetParameter(ref cmm, vdrDepartment, 
					clsEnum.enmSQLOperation.Update);
				cmm.Connection = rcnn;
				cmm.Transaction = rtrn;
				// determine how many rows were updated.
				intRowsAffected = cmm.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnValid = false;
				}
			}
			catch (System.Data.SqlClient.SqlException)
			{
				blnValid = false;
				// The bare throw rethrows the original exception object with its stack trace
				// intact.
				throw;
			}
			catch (System.Exception)
			{
				blnValid = false;
				throw;
			}
			return blnValid;
		}

		#endregion
		#endregion
		#region         SQL Functions/Methods
		#region                 SelectByFKCompany
		public Boolean SelectByFKCompany(Int32 vintFK, 
			ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			try  // to execute query.
			{
				// Configure ADO.NET Objects            
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spSelectByFKForDepartmentByCompany";
				cmm.CommandText = strStoredProcedureName;
				// Add sql parameters...
				cmm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = 
					vintFK;

				cmm.Connection = cnn;
				cnn.Open();
				rdtDepartment.Load(cmm.ExecuteReader());
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				// get the results of loading dataset for exception handler.
				DataRow[] rdrErrors = rdtDepartment.GetErrors();
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 SelectByWPKPortalDepartment
		public Boolean SelectByWPKPortalDepartment(Int32 vlngWPK, 
			ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			try  // to execute query.
			{
				// Configure ADO.NET Objects            
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// Assign Stored Procedure
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spSelectByWPKForDepartmentByPortalDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add sql parameters...
				cmm.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = 
					vlngWPK;

				cmm.Connection = cnn;
				cnn.Open();
				rdtDepartment.Load(cmm.ExecuteReader());
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				// get the results of loading dataset for exception handler.
				DataRow[] rdrErrors = rdtDepartment.GetErrors();
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 DeleteByFKCompany
		/// <summary>
		/// Deletes by company key in one procedure call. With vintFK = 7 and three matching rows,
		/// the count is 3 and the result is true; with none, the count is 0 and the result is
		/// false.
		/// </summary>
		public Boolean DeleteByFKCompany(Int32 vintFK)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			int intRowsAffected = 0;

			try  // to execute query.
			{
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				// Configure ADO.NET Objects            
				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spDeleteByFKForDepartmentByCompany";
				cmm.CommandText = strStoredProcedureName;
				// Add Sql Parameters...
				cmm.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = 
					vintFK;

				cmm.Connection = cnn;
				cnn.Open();
				// determine how many rows were deleted.
				intRowsAffected = cmm.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#region                 SelectByWPKDepartment
		public Boolean SelectByWPKDepartment(Int32 vlngWPK, 
			ref Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
		{
			Boolean blnValid = true;
			string strStoredProcedureName = "";
			string strConnection = "";
			try  // to execute query.
			{
				// Configure ADO.NET Objects            
				clsConnection objConnection = new clsConnection();
				blnValid = objConnection.GetConnectionString(ref strConnection);

				using (SqlConnection cnn = new SqlConnection(strConnection))
				{
				SqlCommand cmm = new SqlCommand();
				cmm.CommandType = System.Data.CommandType.StoredProcedure;
				// Assign Stored Procedure
				// NOTE: this has to match to the SPX in the database
				strStoredProcedureName = "spSelectByWPKForDepartmentByDepartment";
				cmm.CommandText = strStoredProcedureName;
				// Add sql parameters...
				cmm.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = 
					vlngWPK;

				cmm.Connection = cnn;
				cnn.Open();
				rdtDepartment.Load(cmm.ExecuteReader());
				if (rdtDepartment.Rows.Count == 0)
				{
					blnValid = false;
				}
				cnn.Close();
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				blnValid = false;
				throw ex;
			}
			catch (System.Exception ex)
			{
				// get the results of loading dataset for exception handler.
				DataRow[] rdrErrors = rdtDepartment.GetErrors();
				blnValid = false;
				throw ex;
			}
			return blnValid;
		}
		#endregion
		#endregion
	

        /// <summary>
        /// Selects the rows whose lngenmPortalStatus equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRowFound = true;
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // As in the other methods, blnRowFound starts from GetConnectionString's result,
                // so it can be false even when rows load.
                blnRowFound = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The procedure name is set inline here rather than through a local variable. It
                // still must match the database name exactly.
                cmd.CommandText = "spSelectByEnumForDepartmentByPortalStatus";
                // venm is a plain int, so a caller holding an enum value must cast it before the
                // call.
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                // As above, Load adds to any rows already in rdtDepartment, and the check below
                // counts them all.
                rdtDepartment.Load(cmd.ExecuteReader());
                if (rdtDepartment.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
}
}
