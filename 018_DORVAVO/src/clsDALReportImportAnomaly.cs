/*
 * Runs the stored procedures for the report import anomaly table and moves their data in and out
 * of the typed dataset table. Each standalone method reads a connection string from clsConnection,
 * opens its own SqlConnection, runs one named procedure and closes the connection on the normal
 * path. The overloads that take a connection and a transaction instead join the caller's open
 * transaction and leave opening, committing and closing to the caller. Parameters for inserts and
 * updates come from clsDALReportImportAnomalyParameter.SetParameter. Methods return false when a
 * read leaves no rows or a write affects none, and they rethrow every exception.
 */
using DORVAVO.Datasets.Standard;
using System.Data;
using DORVAVO;
using System.Data.SqlClient;
using System;


namespace DORVAVO {
	public class clsDALReportImportAnomaly {

        public bool SelectRow(int vintPK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
		{
            bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";

			try
			{
				clsConnection obj = new clsConnection();

				// The bool returned by GetConnectionString becomes the result unless a later check
				// sets it to false; the method goes on to open the connection whatever that value
				// is.
				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	

				str_SQL = "spSelect1ReportImportAnomaly";

				cmd.CommandText = str_SQL;

				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;
				
				cnn.Open();

				rdtReportImportAnomaly.Load(cmd.ExecuteReader());

				// The count covers every row in the table, including rows present before the call.
				// For example, an empty table and an unknown key give 0 rows and so false, but a
				// table that was already filled returns true even if nothing matched.
				if (rdtReportImportAnomaly.Rows.Count == 0)
				{
					bln_Success = false;
				}

				cnn.Close();
			}

			catch (SqlException sqe)
			{
				// Both handlers rethrow, so this false never reaches a caller; failures show up as
				// exceptions instead.
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}

		/// <summary>
		/// Follows the same steps as SelectRow, using spSelectAllReportImportAnomaly with no
		/// parameter; false means the table ended up with no rows.
		/// </summary>
		public bool SelectRows(ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";

			try
			{
				clsConnection obj = new clsConnection();

				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	

				str_SQL = "spSelectAllReportImportAnomaly";

				cmd.CommandText = str_SQL;

				cmd.Connection = cnn;
				
				cnn.Open();

				rdtReportImportAnomaly.Load(cmd.ExecuteReader());

				if (rdtReportImportAnomaly.Rows.Count == 0)
				{
					bln_Success = false;
				}

				cnn.Close();
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}

		/// <summary>
		/// Removes the row whose key is vintPK through spDelete1ReportImportAnomaly.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";
			int				int_NoRows	=	0;
			try
			{
				clsConnection obj = new clsConnection();
				
				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	
				
				str_SQL = "spDelete1ReportImportAnomaly";

				cmd.CommandText = str_SQL;

				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				cmd.Connection = cnn;
				
				cnn.Open();

				// ExecuteNonQuery returns the number of rows affected, and 0 means no row had that
				// key. If the procedure suppresses row counts, the call returns -1, which is not 0
				// and so counts as success.
				int_NoRows = cmd.ExecuteNonQuery();

				if (int_NoRows == 0)
				{
					bln_Success = false;
				}

				cnn.Close();
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}

		/// <summary>
		/// Deletes every row through spDeleteAllReportImportAnomaly; a table that is already empty
		/// gives 0 affected rows and therefore false rather than an error.
		/// </summary>
		public bool DeleteRows()
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";
			int				int_NoRows	=	0;
			try
			{
				clsConnection obj = new clsConnection();
				
				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	
				
				str_SQL = "spDeleteAllReportImportAnomaly";

				cmd.CommandText = str_SQL;

				cmd.Connection = cnn;
				
				cnn.Open();

				int_NoRows = cmd.ExecuteNonQuery();

				if (int_NoRows == 0)
				{
					bln_Success = false;
				}

				cnn.Close();
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}
		public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";
            clsDALReportImportAnomalyParameter vdalReportImportAnomalyParameter = new clsDALReportImportAnomalyParameter();

			try
			{
				clsConnection obj = new clsConnection();

				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	

				str_SQL = "spInsertReportImportAnomaly";

				cmd.CommandText = str_SQL;

				vdalReportImportAnomalyParameter.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Insert);

				cmd.Connection = cnn;
				
				cnn.Open();

		        // ExecuteScalar returns the first column of the first row, and the (int) cast
		        // needs that to be a boxed int. A procedure that returns no row, or a different
		        // numeric type such as decimal, makes this line throw instead of setting the key.
		        rintPKRowJustInserted	= (int) cmd.ExecuteScalar();
				
				cnn.Close();
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			// Nothing after GetConnectionString sets the flag to false, so a normal return gives
			// back that call's result.
			return bln_Success;
		}

		/// <summary>
		/// Performs the same insert on the caller's rcnn and rtrn. The connection must already be
		/// open and rtrn must belong to it; this method never opens, closes, commits or rolls back.
		/// </summary>
		public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			clsDALReportImportAnomalyParameter vdalReportImportAnomalyParameter = new clsDALReportImportAnomalyParameter();

			try
			{	
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType	= CommandType.StoredProcedure;	

				str_SQL = "spInsertReportImportAnomaly";

				cmd.CommandText = str_SQL;

				vdalReportImportAnomalyParameter.SetParameter(ref cmd, vdrReportImportAnomaly, clsEnum.enmSQLOperation.Insert);

				cmd.Connection		= rcnn; 
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command is enlisted in it, so this assignment is
				// required.
				cmd.Transaction		= rtrn;
				
		        rintPKRowJustInserted	= (int) cmd.ExecuteScalar();
				
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			// Only the exception handlers ever set the flag to false, so every normal return from
			// this overload is true.
			return bln_Success;
		}
		public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			string			str_Connect = "";
			int				int_NoRows	=	0;
            clsDALReportImportAnomalyParameter vdalReportImportAnomalyParameter = new clsDALReportImportAnomalyParameter();
            try
			{
				clsConnection obj = new clsConnection();

				bln_Success = obj.GetConnectionString(ref str_Connect);

				SqlConnection	cnn		= new SqlConnection(str_Connect);
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType	= CommandType.StoredProcedure;	

				str_SQL = "spUpdateReportImportAnomaly";

				cmd.CommandText = str_SQL;

				vdalReportImportAnomalyParameter.SetParameter(ref cmd, vdrReportImportAnomaly,clsEnum.enmSQLOperation.Update);

				cmd.Connection = cnn;
				
				cnn.Open();

				int_NoRows = cmd.ExecuteNonQuery();

				if (int_NoRows == 0)
				{
					bln_Success = false;
				}

				cnn.Close();
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}

		/// <summary>
		/// A transactional update: when 0 rows are affected it returns false without touching rtrn,
		/// leaving the caller to decide whether to roll back.
		/// </summary>
		public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool			bln_Success	= true;
			string			str_SQL		= "";
			int				int_NoRows	= 0;
			clsDALReportImportAnomalyParameter vdalReportImportAnomalyParameter =new clsDALReportImportAnomalyParameter();

			try
			{
				SqlCommand		cmd		= new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;	

				str_SQL = "spUpdateReportImportAnomaly";

				cmd.CommandText = str_SQL;

				vdalReportImportAnomalyParameter.SetParameter(ref cmd,vdrReportImportAnomaly,clsEnum.enmSQLOperation.Update);

				cmd.Connection		= rcnn; 
				cmd.Transaction		= rtrn;
				
				int_NoRows = cmd.ExecuteNonQuery();

				if (int_NoRows == 0)
				{
					bln_Success = false;
				}
				
			}

			catch (SqlException sqe)
			{
				bln_Success = false;
				throw sqe;
			}

			catch (Exception e)
			{
				bln_Success = false;
				throw e;
			}

			return bln_Success;
		}
	public bool SelectByFKUser(Int32 vintFK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
	{
		bool			bln_Success	= true;
		string			str_SQL		= "";
		string			str_Connect = "";

		try
		{
			clsConnection obj = new clsConnection();

			bln_Success = obj.GetConnectionString(ref str_Connect);

			SqlConnection	cnn		= new SqlConnection(str_Connect);
			SqlCommand		cmd		= new SqlCommand();
			cmd.CommandType = CommandType.StoredProcedure;	

			str_SQL = "spSelectByFKForReportImportAnomalyByUser";

			cmd.CommandText = str_SQL;

			cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

			cmd.Connection = cnn;
			
			cnn.Open();

			rdtReportImportAnomaly.Load(cmd.ExecuteReader());

			if (rdtReportImportAnomaly.Rows.Count == 0)
			{
				bln_Success = false;
			}

			cnn.Close();
		}

		catch (SqlException sqe)
		{
			bln_Success = false;
			throw sqe;
		}

		catch (Exception e)
		{
			bln_Success = false;
			throw e;
		}

		return bln_Success;
	}

	/// <summary>
	/// Deletes every row whose foreign key equals vintFK, and returns false when none matched.
	/// </summary>
	public bool DeleteByFKUser(Int32 vintFK)
	{
		bool			bln_Success	= true;
		string			str_SQL		= "";
		string			str_Connect = "";
		int				int_NoRows	=	0;
		try
		{
			clsConnection obj = new clsConnection();
			
			bln_Success = obj.GetConnectionString(ref str_Connect);

			SqlConnection	cnn		= new SqlConnection(str_Connect);
			SqlCommand		cmd		= new SqlCommand();
			cmd.CommandType = CommandType.StoredProcedure;	
			
			str_SQL = "spDeleteByFKForReportImportAnomalyByUser";

			cmd.CommandText = str_SQL;

			cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

			cmd.Connection = cnn;
			
			cnn.Open();

			int_NoRows = cmd.ExecuteNonQuery();

			if (int_NoRows == 0)
			{
				bln_Success = false;
			}

			cnn.Close();
		}

		catch (SqlException sqe)
		{
			bln_Success = false;
			throw sqe;
		}

		catch (Exception e)
		{
			bln_Success = false;
			throw e;
		}

		return bln_Success;
	}
}
}
