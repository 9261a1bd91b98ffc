/*
 * Reads, inserts, updates and deletes employee rows in SQL Server, always through stored
 * procedures. Each public method runs the same way. It gets a connection string from
 * clsConnection, builds a SqlConnection and a StoredProcedure command with typed, named
 * parameters, opens the connection, and runs a single call. That call loads a reader into a typed
 * DataTable, counts affected rows, or reads a scalar. The outcome becomes a bool, where false
 * means nothing was found or changed, and exceptions are rethrown to the caller. Insert and update
 * map the typed row's columns through clsDALEmployeeParameter.SetParameter. Their second overloads
 * run on a connection and transaction that the caller opened and owns.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using DORVAVO;
namespace DORVAVO
{
    /// <summary>
    /// The class declares no fields, so an instance holds no state between calls. Each method
    /// creates and opens its own connection and command, so calls can be made in any order on one
    /// instance. Every procedure name and parameter name is a fixed string and must match the
    /// database exactly.
    /// </summary>
    public class clsDALEmployee
    {
		/// <summary>
		/// Adds the employee row whose key equals vintPK to the caller's table, filling that table
		/// in place. It returns true when the table holds rows afterwards. The count covers the
		/// whole table, so a table that already held rows before the call gives true even when the
		/// key matched nothing.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				// The bool from GetConnectionString becomes the starting return value. Later steps
				// only lower it to false, so a false here reaches the caller even when rows do
				// load.
				blnRetValue=objConn.GetConnectionString(ref strConn);

				// Connection and command belong to this call only. The connection is opened after
				// the command is fully set up. Close at the end hands the link back to SqlClient's
				// connection pool, which is on by default.
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				// StoredProcedure makes CommandText a procedure name rather than SQL text.
				// Parameters are bound by name, so "@lngPK" must match the procedure's parameter.
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelect1Employee";
				cmd.CommandText =strProcName;				
				// Typed as Int, so the key travels as a 32-bit SQL integer; for example, 42 is
				// sent as @lngPK = 42.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				 
				cmd.Connection =cnn;
				cnn.Open();
				// DataTable.Load appends the result rows to any rows already in the table. If the
				// typed table defines a primary key, an incoming row with a matching key merges
				// into the existing row instead of adding a second one.
				rdtEmployee.Load(cmd.ExecuteReader());
				
				// An empty result is a normal false return, not an exception. Callers can use it
				// as the "no such employee" signal.
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				// Close runs only when every earlier step succeeded.
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				// A failed procedure call leaves the method through this rethrow. The caller
				// receives the SqlException itself, never a false result, for database errors.
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				// Any other exception is rethrown the same way. This includes a
				// ConstraintException raised while Load writes into a typed table whose
				// constraints the incoming rows break.
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Appends every row from the all-employees procedure to the caller's table; the command
		/// sends no parameters. False comes back only if the table is still empty afterwards, for
		/// example an empty employee table loaded into a fresh DataTable.
		/// </summary>
		public bool SelectRows(ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);

				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectAllEmployee";
				cmd.CommandText =strProcName;				
				 
				cmd.Connection =cnn;
				cnn.Open();
				// The whole result set is read into memory here, so the time and memory this call
				// takes grow with the number of employee rows.
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
							
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

		/// <summary>
		/// Deletes one employee by primary key on its own connection. It returns false when the
		/// procedure reports no affected rows, for example when the key was already deleted or
		/// never existed.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{			
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{		
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spDelete1Employee";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				cmd.Connection =cnn;
				cnn.Open();					
				// ExecuteNonQuery returns the number of rows the procedure affected, including
				// rows changed by triggers. It returns -1 when the procedure turns row counts off
				// with SET NOCOUNT ON. Because -1 is not 0, that case is reported as true.
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{					
					blnRetValue=false;
				}
								
				cnn.Close();					
			}
			catch (System.Data.SqlClient.SqlException err) 
			{
				blnRetValue=false;
				throw err;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Runs the delete-all procedure with no parameters. On a table that is already empty it
		/// affects 0 rows and returns false, so false here means nothing was removed, not that the
		/// call failed.
		/// </summary>
		public bool DeleteRows()
		{			
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{		
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);

				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spDeleteAllEmployee";
				cmd.CommandText =strProcName;				
				 
				cmd.Connection =cnn;
				cnn.Open();					
				// For a table of 250 employees with no triggers, intNoRows would be 250 and the
				// method returns true. Any nonzero count, including -1, counts as success.
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{					
					blnRetValue=false;
				}
								
				cnn.Close();					
			}
			catch (System.Data.SqlClient.SqlException err) 
			{
				blnRetValue=false;
				throw err;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Inserts one row on a connection it opens itself and passes the new key back through
		/// rintPKRowJustInserted. No row count is tested. The return value is exactly what
		/// GetConnectionString returned, and insert failures arrive only as exceptions.
		/// </summary>
		public bool InsertRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted)
		{			
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
		
			// The helper is created before the try block. Which row columns become parameters, and
			// under which names, is decided by SetParameter, not here.
			clsDALEmployeeParameter clsEmployeeParameter=new clsDALEmployeeParameter();	
			
			try
			{		
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName=@"spInsertEmployee";
				cmd.CommandText =strProcName;
				
				// The Insert operation value selects the insert parameter set; UpdateRow passes
				// Update for the same kind of row. cmd goes by ref, so SetParameter is able to
				// replace the command object, and the connection is attached only after it
				// returns.
				clsEmployeeParameter.SetParameter( ref cmd, vdrEmployee,clsEnum.enmSQLOperation.Insert);
							
				cmd.Connection =cnn;
				cnn.Open();					
				// ExecuteScalar returns the first column of the first row the procedure selects.
				// The cast needs that value to be a boxed int: a result of 1057 sets the key to
				// 1057. A missing row (null) or a decimal value makes the cast throw, and the
				// general catch rethrows it.
				rintPKRowJustInserted=(int)cmd.ExecuteScalar();
				
				
				cnn.Close();					
			}
			catch (System.Data.SqlClient.SqlException err) 
			{
				blnRetValue=false;
				throw err;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		

		/// <summary>
		/// Inserts a row on a connection and transaction supplied by the caller. The connection
		/// must already be open and rtrn must have been begun on it. The method neither opens,
		/// closes, commits nor rolls back, which lets a caller group several inserts and updates
		/// into one commit.
		/// </summary>
		public bool  InsertRow(dstEmployee.tblEmployeeRow vdrEmployee,
							   ref int rintPKRowJustInserted, 
							   ref   SqlConnection rcnn, ref SqlTransaction rtrn)
		{								
			
			bool blnRetValue=true;
			string strProcName="";
				
			clsDALEmployeeParameter clsEmployeeParameter=new clsDALEmployeeParameter();	
			
			try
			{						
				SqlCommand cmd=new SqlCommand();
				
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName=@"spInsertEmployee";
				cmd.CommandText =strProcName;
				
				clsEmployeeParameter.SetParameter( ref cmd, vdrEmployee,clsEnum.enmSQLOperation.Insert);

				
				// SqlClient throws InvalidOperationException for a command on a connection with a
				// pending local transaction unless Transaction is set to that transaction. Both
				// assignments must be in place before the command runs.
				cmd.Connection =rcnn;
				//Assign the transaction to the command.
				cmd.Transaction=rtrn;
				
				// Until the caller commits, the new key is visible only inside rtrn. After a
				// rollback it refers to no row.
				rintPKRowJustInserted=(int)cmd.ExecuteScalar();
				
				
				
			}
			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				// A failure leaves the caller's transaction open. The caller must roll it back or
				// commit it.
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Updates the database row that matches the typed row, using values mapped by SetParameter
		/// in Update mode. It returns false when no row was affected, for example when the row's
		/// key no longer exists in the table.
		/// </summary>
		public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee)
		{			
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			clsDALEmployeeParameter clsEmployeeParameter=new clsDALEmployeeParameter();	
			
			try
			{		
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
							
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spUpdateEmployee";
				cmd.CommandText =strProcName;
				
				clsEmployeeParameter.SetParameter( ref cmd, vdrEmployee,clsEnum.enmSQLOperation.Update);

				cmd.Connection =cnn;
				cnn.Open();					
				// The same -1 rule as the deletes applies. A procedure that suppresses row counts
				// makes every update look successful.
				intNoRows= cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{					
					blnRetValue=false;
				}
				
				
				cnn.Close();					
			}
			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;					
				throw sqlerr;
			}					
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Transactional form of UpdateRow, under the same caller-owned connection and transaction
		/// rules as the transactional InsertRow. A zero-row result returns false but leaves rtrn
		/// untouched, so the caller decides whether that false should lead to a rollback.
		/// </summary>
		public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee, ref SqlConnection rcnn, 
							  ref SqlTransaction rtrn )
		{			
			bool blnRetValue=true;
			string strProcName="";

			int intNoRows=0;
			
			clsDALEmployeeParameter clsEmployeeParameter=new clsDALEmployeeParameter();	
			
			try
			{						
				SqlCommand cmd=new SqlCommand();
							
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spUpdateEmployee";
				cmd.CommandText =strProcName;
				
				clsEmployeeParameter.SetParameter( ref cmd, vdrEmployee,clsEnum.enmSQLOperation.Update);

				cmd.Connection =rcnn;
				// Without this assignment the command would be refused on a connection whose
				// transaction is pending, as in the transactional insert.
				cmd.Transaction=rtrn;
				
				intNoRows= cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{					
					blnRetValue=false;
				}
				
				
			}
			catch (System.Data.SqlClient.SqlException)
			{
				blnRetValue=false;					
				// The bare throw rethrows the caught exception with its original stack trace. The
				// caller, which owns rtrn, must handle rollback.
				throw;
			}					
			catch (System.Exception)
			{
				blnRetValue=false;
				throw;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKCompany(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				// With a typed table that has a primary key, calling this for two companies in
				// turn gathers both sets in one table. Rows already present are merged by key
				// rather than duplicated.
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKBankAccount(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByBankAccount";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Loads employees for a division key through the division procedure. As with every select
		/// here, rows are appended to the caller's table, and the true/false result reflects the
		/// table's total row count.
		/// </summary>
		public bool SelectByFKDivision(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByDivision";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Department-key lookup. It fills the table in place and returns false only when the table
		/// ends up empty.
		/// </summary>
		public bool SelectByFKDepartment(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByDepartment";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKLocation(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLocation";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUTitle-key lookup with the same connect, load, count and close sequence. An exception
		/// escapes before Close, in every method of this class.
		/// </summary>
		public bool SelectByFKLUTitle(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUTitle";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKLUNICode(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUNICode";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPayrollStatus-key lookup. The rows go into the caller's typed employee table.
		/// </summary>
		public bool SelectByFKLUPayrollStatus(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUPayrollStatus";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPaymentMethod-key lookup. False means the table is still empty afterwards, not that
		/// the call failed.
		/// </summary>
		public bool SelectByFKLUPaymentMethod(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUPaymentMethod";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKLUVPDBName(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUVPDBName";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPayFrequency-key lookup. The same typed table can be reused across calls, and it
		/// accumulates rows.
		/// </summary>
		public bool SelectByFKLUPayFrequency(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUPayFrequency";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPensionSchemeType-key lookup, following the same pattern as the other foreign-key
		/// selects.
		/// </summary>
		public bool SelectByFKLUPensionSchemeType(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByLUPensionSchemeType";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByWFKCompany(long vlngWFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByWFKForEmployeeByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByWFKPortalRegistration(long vlngWFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByWFKForEmployeeByPortalRegistration";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByFKPensionSyncTransactionWhereLeaverSubmitted(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByFKForEmployeeByPensionSyncTransactionWhereLeaverSubmitted";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByEnumPortalRowStatus(int venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByEnumForEmployeeByPortalRowStatus";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Same enum-as-int lookup against the StudentLoanPlanType procedure. An integer with no
		/// matching enum member is still sent as given.
		/// </summary>
		public bool SelectByEnumStudentLoanPlanType(int venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByEnumForEmployeeByStudentLoanPlanType";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Enum-as-int lookup for the 3YearReenromentStatus procedure. The names are used exactly
		/// as the database declares them.
		/// </summary>
		public bool SelectByEnum3YearReenromentStatus(int venm, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByEnumForEmployeeBy3YearReenromentStatus";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByWPKEmployee(int vlngWPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spSelectByWPKForEmployeeByEmployee";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				DataRow[] RowErrors =rdtEmployee.GetErrors() ;
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Deletes every employee row the procedure matches for the company key on a one-off
		/// connection. Deleting 5 employees gives intNoRows = 5 and true; a company with none gives
		/// 0 and false.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				// The count includes rows removed by triggers. A suppressed count returns -1,
				// which is reported as success.
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Bank-account-key delete. False means the procedure reported 0 affected rows.
		/// </summary>
		public bool DeleteByFKBankAccount(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByBankAccount";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Division-key delete. It returns true for any nonzero affected count, including -1.
		/// </summary>
		public bool DeleteByFKDivision(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByDivision";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Department-key delete. It runs outside any transaction, so the procedure's changes
		/// commit on their own.
		/// </summary>
		public bool DeleteByFKDepartment(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByDepartment";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Location-key delete, following the same pattern as DeleteByFKCompany.
		/// </summary>
		public bool DeleteByFKLocation(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLocation";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool DeleteByFKLUTitle(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUTitle";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUNICode-key delete. False means nothing was removed, not that the call failed.
		/// </summary>
		public bool DeleteByFKLUNICode(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUNICode";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPayrollStatus-key delete. Errors come back as rethrown exceptions.
		/// </summary>
		public bool DeleteByFKLUPayrollStatus(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUPayrollStatus";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPaymentMethod-key delete with its own connection.
		/// </summary>
		public bool DeleteByFKLUPaymentMethod(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUPaymentMethod";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool DeleteByFKLUVPDBName(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUVPDBName";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPayFrequency-key delete. The affected count decides the return value.
		/// </summary>
		public bool DeleteByFKLUPayFrequency(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUPayFrequency";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// LUPensionSchemeType-key delete, following the same pattern as the other foreign-key
		/// deletes.
		/// </summary>
		public bool DeleteByFKLUPensionSchemeType(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByLUPensionSchemeType";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool DeleteByWFKCompany(long vlngWFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByWFKForEmployeeByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// PortalRegistration delete by BigInt key, with the same count rule as the other deletes.
		/// </summary>
		public bool DeleteByWFKPortalRegistration(long vlngWFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByWFKForEmployeeByPortalRegistration";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Only the key is passed. Which rows the delete touches is decided entirely inside the
		/// procedure.
		/// </summary>
		public bool DeleteByFKPensionSyncTransactionWhereLeaverSubmitted(int vintFK)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			int intNoRows=0;
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				SqlConnection cnn=new SqlConnection(strConn);
				
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
			
				strProcName="spDeleteByFKForEmployeeByPensionSyncTransactionWhereLeaverSubmitted";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				intNoRows=cmd.ExecuteNonQuery();
				
				if (intNoRows==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

#region Extra Functions

		/// <summary>
		/// Same flow as SelectByFKCompany, but through the spx procedure for this company key. Any
		/// narrowing of the rows happens in that procedure, not in this method.
		/// </summary>
		public bool SelectByFKCompanyFilterNotDeceasedAndNotLeft(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectByFKForEmployeeByCompanyFilterByNotDeceasedAndNotLeft";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectLeaversInPeriodByCompany(int intFKCompany, 
                                                    int intTaxPeriod, int intFKLUPayFrequency,
                                                  ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectEmployeeLeaversInPeriodByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = intFKCompany;
				cmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = intTaxPeriod;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = intFKLUPayFrequency;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

        /// <summary>
        /// Looks up employees by company key and NI number string. It returns false when the
        /// caller's table is still empty afterwards.
        /// </summary>
        public bool SelectByNINumber(int vlngPKCompany, string vstrNINumber, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectEmployeeByNINumber";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // NVarChar is given no size, so SqlClient sizes the parameter from the string's
                // length. A null string leaves the parameter with no value, and SQL Server treats
                // it as not supplied.
                cmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = vstrNINumber;

                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployee.Load(cmd.ExecuteReader());

                if (rdtEmployee.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

		/// <summary>
		/// Fills a typed table of its own rather than the employee table, because the procedure's
		/// result shape differs. No parameters are sent.
		/// </summary>
		public bool SelectEmployeesWithNoPassword(ref dstxEmployeesWithoutPassword.spxSelectEmployeesWithoutPasswordDataTable rdtEmployeesWithoutPassword)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectEmployeesWithoutPassword";
				cmd.CommandText =strProcName;				
				 
				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployeesWithoutPassword.Load(cmd.ExecuteReader());
				
				if (rdtEmployeesWithoutPassword.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		public bool SelectByPKPay(int vlngPKPay, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectEmployeeByPKPay";
				cmd.CommandText =strProcName;
				cmd.Parameters.Add("@lngPKPay", SqlDbType.Int).Value = vlngPKPay;
				 
				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

        public bool UpdateMonthlyEJPostponementDate(int vlngFKCompany, int vintMonthsToAdd, ref int rintRecordsUpdated)
        {					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxUpdateMonthlyEJPostponementDate";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngMonths", SqlDbType.Int).Value = vintMonthsToAdd;

				cmd.Connection =cnn;
				cnn.Open();
				
		        rintRecordsUpdated=cmd.ExecuteNonQuery();

				if (rintRecordsUpdated==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

        /// <summary>
        /// Runs the update for one employee key and passes the affected count back through
        /// rintRecordsUpdated. A count of 0 returns false, and -1 from a count-suppressing
        /// procedure returns true.
        /// </summary>
        public bool UpdateActiveAEPensionForEmployee(int vlngPKEmployee, ref int rintRecordsUpdated)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxUpdateActiveAEPensionForEmployee";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vlngPKEmployee;

                cmd.Connection = cnn;
                cnn.Open();
                rintRecordsUpdated = cmd.ExecuteNonQuery();

                if (rintRecordsUpdated == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        public bool UpdateDateAEAssessWorkersTurnedOnByCompany(int vlngPKCompany, ref int rintRecordsUpdated)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxUpdateDateAEAssessWorkersTurnedOnByCompany";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngPKCompany;

                cmd.Connection = cnn;
                cnn.Open();
                rintRecordsUpdated = cmd.ExecuteNonQuery();

                if (rintRecordsUpdated == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Same shape as UpdateDateAEAssessWorkersTurnedOnByCompany, but calling the Period
        /// procedure.
        /// </summary>
        public bool UpdatePeriodAEAssessWorkersTurnedOnByCompany(int vlngPKCompany, ref int rintRecordsUpdated)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxUpdatePeriodAEAssessWorkersTurnedOnByCompany";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngPKCompany;

                cmd.Connection = cnn;
                cnn.Open();
                rintRecordsUpdated = cmd.ExecuteNonQuery();

                if (rintRecordsUpdated == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        public bool UpdateWeeklyEJPostponementDate(int vlngFKCompany,int vlngFKLUPayFrequency , int vintWeeksToAdd, ref int rintRecordsUpdated)
        {					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxUpdateWeeklyEJPostponementDate";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngFKCompany;
				cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;
  	 			cmd.Parameters.Add("@lngWeeks", SqlDbType.Int).Value = vintWeeksToAdd;
 
				cmd.Connection =cnn;
				cnn.Open();
				
		         rintRecordsUpdated=cmd.ExecuteNonQuery();

				if (rintRecordsUpdated==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}
		
		/// <summary>
		/// Sends both the employee key and the portal key as Int. The count of pay rows changed is
		/// passed back through the ref argument, and 0 returns false.
		/// </summary>
		public bool UpdatePayRecordsWithPortalFKEmployeeForEmployee(int vlngFKEmployee,int vlngWFKEmployee,ref int rintRecordsUpdated)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxUpdatePayRecordsWithPortalFKEmployeeForEmployee";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
				cmd.Parameters.Add("@lngWFKEmployee", SqlDbType.Int).Value = vlngWFKEmployee;
 
				cmd.Connection =cnn;
				cnn.Open();
				
		        rintRecordsUpdated=cmd.ExecuteNonQuery();

				if (rintRecordsUpdated==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

        /// <summary>
        /// ExecuteScalar's first value is cast to int and passed back through the ref argument. The
        /// test uses &lt;= 0, so a count of 0 still reaches the caller while the method returns
        /// false. A null or non-int scalar makes the cast throw.
        /// </summary>
        public bool SelectCountOfAEActiveEmployees(int vlngFKCompany, ref int rintCountEmployees)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectCountOfAEActiveEmployees";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngFKCompany;

                cmd.Connection = cnn;
                cnn.Open();
                rintCountEmployees = (int)cmd.ExecuteScalar();

                if (rintCountEmployees <= 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Counts employees for a company and pay frequency. Company 7 with 15 matches returns 15
        /// through the ref argument, together with true.
        /// </summary>
        public bool SelectCountOfEmployeesByPayFrequencyAndCompany(int vintFKCompany, int vintFKLUPayFrequency, ref int rintCountEmployees)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectCountOfEmployeesByPayFrequencyAndCompany";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintFKCompany;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;

                cmd.Connection = cnn;
                cnn.Open();
                rintCountEmployees = (int)cmd.ExecuteScalar();

                if (rintCountEmployees <= 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Loads employees through the EJ postponement procedure for the company key. Rows are
        /// appended to the caller's table.
        /// </summary>
        public bool SelectEmployeesWithEJPostponementDate(int vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectEmployeesWithEJPostponementDate";
				cmd.CommandText =strProcName;
				cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
 
				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployee.Load(cmd.ExecuteReader());
				
				if (rdtEmployee.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException sqlerr) 
			{
				blnRetValue=false;
				throw sqlerr;
			}
			catch (System.Exception ex) 
			{
				blnRetValue=false;
				throw ex;
			}			
			return blnRetValue;			
		}

        /// <summary>
        /// Company-key select through its own procedure. Its false result and its exceptions follow
        /// the other selects.
        /// </summary>
        public bool SelectEmployeesWithPensionSyncWorkAroundPension(int vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnRetValue = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection objConn = new clsConnection();
                blnRetValue = objConn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spxSelectEmployeesWithPensionSyncWorkAroundPension";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;

                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployee.Load(cmd.ExecuteReader());

                if (rdtEmployee.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
            }

            catch (System.Data.SqlClient.SqlException sqlerr)
            {
                blnRetValue = false;
                throw sqlerr;
            }
            catch (System.Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;
        }

		/// <summary>
		/// vblnAlreadySent goes out as Bit, with true as 1 and false as 0. The rows fill a typed
		/// table shaped for this procedure, and an empty table gives false.
		/// </summary>
		public bool SelectEmployeesForEmailP60ByCompany(int vlngFKCompany,bool vblnAlreadySent, 
		                                                ref dstxEmployeesForEmailP60ByCompany.
		                                                spxSelectEmployeesForEmailP60ByCompanyDataTable 
		                                                rdtEmployeesForEmailP60ByCompany)
		{					
			bool blnRetValue=true;
			string strProcName="";
			string strConn="";
			
			try
			{					
				clsConnection objConn=new clsConnection();					
				blnRetValue=objConn.GetConnectionString(ref strConn);
				
				SqlConnection cnn=new SqlConnection(strConn);
				SqlCommand cmd=new SqlCommand();
				cmd.CommandType=CommandType.StoredProcedure;
				strProcName="spxSelectEmployeesForEmailP60ByCompany";
				cmd.CommandText =strProcName;				
				cmd.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngFKCompany;
    			cmd.Parameters.Add("@blnAlreadySent", SqlDbType.Bit).Value= vblnAlreadySent;

				cmd.Connection =cnn;
				cnn.Open();
				rdtEmployeesForEmailP60ByCompany.Load(cmd.ExecuteReader());
				
				if (rdtEmployeesForEmailP60ByCompany.Rows.Count==0)
				{
					blnRetValue=false;
				}				
				cnn.Close();					
			}

			catch (System.Data.SqlClient.SqlException) 
			{
				blnRetValue=false;
				// The bare throw keeps the original stack trace as the exception travels up to the
				// caller.
				throw;
			}
			catch (System.Exception) 
			{
				blnRetValue=false;
				throw;
			}			
			return blnRetValue;			
		}
#endregion 

    }
}
