using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	///<summary>
	///Manages CRUD operations on tblTempBulkEmpAddDed.
	///</summary>
	public class clsDALTempBulkEmpAddDed
	{
		#region Public Subroutines and Functions

		///<summary>
		///Returns all columns from the table.
		///</summary>
		///<param name="vintPK">Primary key of the row whose values are to be retrieved from the table.</param>
		///<param name="rdtTempBulkEmpAddDed">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRow(int vintPK, ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
		{
			// The method returns true only when a row is found. A missing key returns false;
			// database and other errors are rethrown.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spSelect1TempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				// The procedure parameter is named @lngPK, and binding is by name, so the name
				// must match the procedure.
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				// Load appends to the caller's table. Rows already present count toward the check
				// below, so false means only that the table is still empty.
				rdtTempBulkEmpAddDed.Load(objSqlCommand.ExecuteReader());
				//if there were no rows affected - return false
				if (rdtTempBulkEmpAddDed.Rows.Count == 0)
					blnRetVal = false;
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}

			return blnRetVal;
		}

		///<summary>
		///Returns all columns and all rows from the table.
		///</summary>
		///<param name="rdtTempBulkEmpAddDed">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRows(ref dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
		{
			// Returns false when the table holds no rows. This is a normal outcome, not an error,
			// since failures throw.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spSelectAllTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				rdtTempBulkEmpAddDed.Load(objSqlCommand.ExecuteReader());
				//if there were no rows affected - return false
				if (rdtTempBulkEmpAddDed.Rows.Count == 0)
					blnRetVal = false;
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}

			return blnRetVal;
		}

		///<summary>
		///Deletes RF of row based on table's primary key
		///</summary>
		///<param name="vintPK">Primary key of the row whose data is to be deleted from the table.</param>
		public bool DeleteRow(int vintPK)
		{
			// Returns true when at least one row was deleted and false for a key that does not
			// exist.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spDelete1TempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				// Under SET NOCOUNT ON this returns -1, which passes the zero check, so the result
				// would be true even if no row was removed.
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}
			return blnRetVal;
		}
		
		///<summary>
		///Deletes RF of all rows.
		///</summary>
		public bool DeleteRows()
		{

			// Clearing a table that is already empty returns false. Callers needing only an empty
			// table can ignore false.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spDeleteAllTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;				
				objSqlCommand.Connection = objSqlConnection;				
			
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}

			return blnRetVal;
		}

		///<summary>
		///Add a new row to the tblTempBulkEmpAddDed table
		///</summary>
		///<param name="vdrTempBulkEmpAddDed">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, ref int rintPKRowJustInserted)
		{
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			clsDALTempBulkEmpAddDedParameter objclsDALTempBulkEmpAddDedParameter = new clsDALTempBulkEmpAddDedParameter();

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				// Insert omits @lngPK. The database assigns the key and the procedure returns it.
				objclsDALTempBulkEmpAddDedParameter.SetParameter(ref objSqlCommand, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = objSqlConnection;

				objSqlConnection.Open();
				//Insert the row and retrieve the auto-incremented ID back,
				//so that the user is able to see it (typically in a textbox or datagrid)
				rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}

			return blnRetVal;
		}

		///<summary>
		///Add a new row to the tblTempBulkEmpAddDed table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrTempBulkEmpAddDed">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation
		public bool InsertRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, 
										ref int rintPKRowJustInserted,
										ref SqlConnection rcnn, 
										ref SqlTransaction rtrn)
		{
			// Connection and transaction belong to the caller. The connection must be open and
			// rtrn must come from it. Nothing is committed, rolled back or closed here, so on an
			// exception the caller must roll back.
			bool blnRetVal = true;
			string strProdName = "";
			clsDALTempBulkEmpAddDedParameter objclsDALTempBulkEmpAddDedParameter = new clsDALTempBulkEmpAddDedParameter();

			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				objclsDALTempBulkEmpAddDedParameter.SetParameter(ref objSqlCommand, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = rcnn;				//connection and transaction passed as arguments
				// A command on a connection with an open local transaction must carry that
				// transaction, or execution throws.
				objSqlCommand.Transaction = rtrn;

				//Insert the row and retrieve the auto-incremented ID back,
				//so that the user is able to see it (typically in a textbox or datagrid)
				rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
				//since connection is broght from outside, do not close it here
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}
			return blnRetVal;
		}	//END SIGNATURE 2


		///<summary>
		///Updates a row in the tblTempBulkEmpAddDed table
		///</summary>
		///<param name="vdrTempBulkEmpAddDed">Row that is to be updated</param>
		public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed)
		{
			// Returns false when no row matched the key of the row passed in.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;
			clsDALTempBulkEmpAddDedParameter objclsDALTempBulkEmpAddDedParameter = new clsDALTempBulkEmpAddDedParameter();
			
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdateTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				// Update makes the helper add @lngPK from the row, so the row must hold the key of
				// an existing record.
				objclsDALTempBulkEmpAddDedParameter.SetParameter(ref objSqlCommand, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = objSqlConnection;			

				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}
			return blnRetVal;
		}

		///<summary>
		///Updates a row in the tblTempBulkEmpAddDed table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrTempBulkEmpAddDed">Row that is to be updated</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation.
		public bool UpdateRow(dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
									ref SqlConnection rcnn, 
									ref SqlTransaction rtrn)
		{
			// Runs in the caller's transaction. A false result does not reverse earlier work in
			// that transaction; the caller decides.
			bool blnRetVal = true;
			string strProdName = "";
			int intRowsAffected = 0;
			clsDALTempBulkEmpAddDedParameter objclsDALTempBulkEmpAddDedParameter = new clsDALTempBulkEmpAddDedParameter();
			
			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdateTempBulkEmpAddDed";
				objSqlCommand.CommandText = strProdName;
				objclsDALTempBulkEmpAddDedParameter.SetParameter(ref objSqlCommand, vdrTempBulkEmpAddDed, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = rcnn;						//connection and transaction passed as arguments
				objSqlCommand.Transaction = rtrn;

				// Zero means no row matched. A -1 from SET NOCOUNT ON is treated as success.
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				//since connection is broght from outside, do not close it here
			}

			catch (SqlException SQLExc)
			{
				blnRetVal = false;
				throw SQLExc;
			}

			catch (Exception Exc)
			{
				blnRetVal = false;
				throw Exc;
			}
			return blnRetVal;
		}	//END SIGNATURE 2
		#endregion
	}
	//END: class clsDALTempBulkEmpAddDed
}
//END: namespace DORVAVO
