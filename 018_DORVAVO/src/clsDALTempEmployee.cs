/*
 * Reads and writes temp employee rows through stored procedures. Each method builds a
 * stored-procedure command, gets the connection string from clsConnection, runs one procedure and
 * turns the outcome into a Boolean. Reads, deletes and updates return false when no row came back
 * or none was affected. Database and other errors reach the caller as rethrown exceptions. Insert
 * and update also have overloads that run on a connection and transaction the caller owns, so
 * several writes can commit or roll back together, and clsDALTempEmployeeParameter maps the row's
 * columns to parameters.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{	
	public class clsDALTempEmployee
	{
		/// <summary>
		/// Fills the caller's typed table with the row whose key is vintPK. Load keeps rows the
		/// table already holds, and the zero-row test counts the whole table, so a table passed in
		/// with rows returns true even when the key matches nothing.
		/// </summary>
		public Boolean SelectRow(Int32 vintPK, ref dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
		{
			Boolean bolIsSuccess = true;		   
			String s = "";
            string strConn="";
			
			try
			{
                clsConnection cls = new clsConnection();

                // A false from GetConnectionString stays in the result, because later steps only
                // ever set the flag to false, never back to true.
                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

				s = "spSelect1TempEmployee";
				
				cmd.CommandText = s;
				// The name must match the procedure's declared parameter, since stored-procedure
				// parameters bind by name.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				 
				cmd.Connection = cnn;
                cnn.Open();
                // Leaving this block disposes the connection, which closes it even if the load
                // throws.
                using (cnn)
                {
                    rdtTempEmployee.Load(cmd.ExecuteReader());
                }

                // Example: key 42 with no match, loaded into an empty table, leaves Rows.Count at
                // 0, so the method returns false without throwing.
                if (rdtTempEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }
				
				cnn.Close();
				
			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{			
				// The flag set here never reaches the caller, because the exception is rethrown.
				// Failures show up only as exceptions, never as a false result.
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{				
				bolIsSuccess = false;
				throw Ex;
			}
			
			return bolIsSuccess;
		}
		
		/// <summary>
		/// Loads every row the select-all procedure returns into the caller's table, and returns
		/// false only when the table is empty afterwards.
		/// </summary>
		public Boolean SelectRows(ref dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            string strConn="";
			
			try
			{
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
				
				s = "spSelectAllTempEmployee";
				 
				cmd.CommandText = s;

				cmd.Connection = cnn;
                cnn.Open();
                using (cnn)
                {
                    rdtTempEmployee.Load(cmd.ExecuteReader());
                }

                if (rdtTempEmployee.Rows.Count == 0)
                {
                    bolIsSuccess = false;
                }
				
				cnn.Close();
			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{
				bolIsSuccess = false;
				throw Ex;
			}

			
			return bolIsSuccess;
		}
		
		/// <summary>
		/// Deletes by key and uses the affected-row count as the result, so a key with no row gives
		/// false rather than an exception.
		/// </summary>
		public Boolean DeleteRow(Int32 vintPK)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            string strConn="";
            Int32 intOperationCount = 0;
			
			try
			{
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;

				s = "spDelete1TempEmployee";
				
				cmd.CommandText = s;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				 
				cmd.Connection = cnn;
                cnn.Open();
                using (cnn)
                {
                    // ExecuteNonQuery returns the rows affected, or -1 if the procedure turns row
                    // counts off. -1 is not 0, so it counts as success.
                    intOperationCount = cmd.ExecuteNonQuery();
                }

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }
				
				cnn.Close();
			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{				
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{				
				bolIsSuccess = false;
				throw Ex;
			}

			
			return bolIsSuccess;
		}
		
		/// <summary>
		/// On an already empty table nothing is affected, so this returns false even though the
		/// table ends up as asked.
		/// </summary>
		public Boolean DeleteRows()
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            string strConn="";
            Int32 intOperationCount = 0;
			
			try
			{
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
				
				s = "spDeleteAllTempEmployee";
				 
				cmd.CommandText = s;

				cmd.Connection = cnn;
                cnn.Open();
                using (cnn)
                {
                    intOperationCount = cmd.ExecuteNonQuery();
                }

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }
				
				cnn.Close();
			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{				
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{				
				bolIsSuccess = false;
				throw Ex;
			}

			return bolIsSuccess;
		}
		
		/// <summary>
		/// Inserts one row on its own connection and hands back the new key through
		/// rintPKRowJustInserted. The Boolean is just GetConnectionString's result, since the
		/// insert itself fails only by throwing.
		/// </summary>
		public Boolean InsertRow(dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref Int32 rintPKRowJustInserted)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            string strConn="";

            try
            {
                clsConnection cls = new clsConnection();
                clsDALTempEmployeeParameter clsDALTempEmployeeParameterSetter = new clsDALTempEmployeeParameter();
                
                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
				
				s = "spInsertTempEmployee";
				cmd.CommandText = s;
				
				// SetParameter adds parameters to this same command, so it must run before
				// ExecuteScalar.
				clsDALTempEmployeeParameterSetter.SetParameter(ref cmd, vdrTempEmployee, clsEnum.enmSQLOperation.Insert);
				
				cmd.Connection = cnn;
                cnn.Open();

				using (cnn)
				{
					// The unboxing cast needs the first column of the first row to be an Int32. A
					// null result or another numeric type such as decimal throws, and the catches
					// rethrow it.
					rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				}
				
				
				cnn.Close();

			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{				
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{				
				bolIsSuccess = false;
				throw Ex;
			}
			return bolIsSuccess;
		}
		/// <summary>
		/// This overload does the same insert on the caller's connection and transaction. The
		/// connection must already be open. This method neither opens, closes, commits nor rolls
		/// back, so the caller decides whether the insert is kept.
		/// </summary>
		public Boolean InsertRow(dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            clsDALTempEmployeeParameter clsDALTempEmployeeParameterSetter = new clsDALTempEmployeeParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                s = "spInsertTempEmployee";
                cmd.CommandText = s;
                clsDALTempEmployeeParameterSetter.SetParameter(ref cmd, vdrTempEmployee, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command is assigned to that transaction.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
			return bolIsSuccess;
		}
		/// <summary>
		/// Updates one row on its own connection, and returns false when the procedure reports 0
		/// rows affected, for example when no stored row matches.
		/// </summary>
		public Boolean UpdateRow(dstTempEmployee.tblTempEmployeeRow vdrTempEmployee)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            string strConn="";
            Int32 intOperationCount = 0;

            clsDALTempEmployeeParameter clsDALTempEmployeeParameterSetter = new clsDALTempEmployeeParameter();


            try
            {
                clsConnection cls = new clsConnection();

                bolIsSuccess = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
				
				s = "spUpdateTempEmployee"; 
				cmd.CommandText = s;

                clsDALTempEmployeeParameterSetter.SetParameter(ref cmd, vdrTempEmployee, clsEnum.enmSQLOperation.Update);

				cmd.Connection = cnn;
                cnn.Open();
				
				using (cnn)
				{
					intOperationCount = cmd.ExecuteNonQuery();
				}

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

                cnn.Close();
				

			}
			catch(System.Data.SqlClient.SqlException sqlEx)
			{								
				bolIsSuccess = false;
				throw sqlEx;
			}
			catch(Exception Ex)
			{                
				bolIsSuccess = false;
				throw Ex;
			}
			return bolIsSuccess;
		}

		/// <summary>
		/// This update runs on the caller's open connection and transaction. A 0-row result returns
		/// false but rolls nothing back, leaving that choice to the caller.
		/// </summary>
		public Boolean UpdateRow(dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			Boolean bolIsSuccess = true;			
			String s = "";
            Int32 intOperationCount = 0;

            clsDALTempEmployeeParameter clsDALTempEmployeeParameterSetter = new clsDALTempEmployeeParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                s = "spUpdateTempEmployee";
                cmd.CommandText = s;
                clsDALTempEmployeeParameterSetter.SetParameter(ref cmd, vdrTempEmployee, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intOperationCount = cmd.ExecuteNonQuery();

                if (intOperationCount == 0)
                {
                    bolIsSuccess = false;
                }

            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                bolIsSuccess = false;
                throw sqlEx;
            }
            catch (Exception Ex)
            {
                bolIsSuccess = false;
                throw Ex;
            }
			return bolIsSuccess;
		}

	}
}
