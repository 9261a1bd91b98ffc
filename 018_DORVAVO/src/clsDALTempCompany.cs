using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	///<summary>
	///Manages CRUD operations on tblTempCompany.
	///</summary>
	public class clsDALTempCompany
	{
		#region Public Subroutines and Functions

		///<summary>
		///Returns all columns from the table.
		///</summary>
		///<param name="vintPK">Primary key of the row whose values are to be retrieved from the table.</param>
		///<param name="rdtTempCompany">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRow(int vintPK, ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
		{
			// The method returns true only when a row is found. A missing key returns false rather
			// than throwing; database and other errors are rethrown to the caller.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spSelect1TempCompany";
				objSqlCommand.CommandText = strProdName;
				// The stored procedure takes the key as @lngPK. Parameters are bound by name
				// because the command type is StoredProcedure, so this name must match the
				// procedure's declaration.
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				// Load adds to whatever the caller's table already holds. The count below
				// therefore includes rows that were there before, and false means only that the
				// table is still empty.
				rdtTempCompany.Load(objSqlCommand.ExecuteReader());
				//if there were no rows affected - return false
				if (rdtTempCompany.Rows.Count == 0)
					blnRetVal = false;
				objSqlConnection.Close();
				}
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
		///<param name="rdtTempCompany">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRows(ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
		{
			// Returns false when the table is empty. Callers must treat false as "no rows" and not
			// as an error, because failures throw instead.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spSelectAllTempCompany";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				rdtTempCompany.Load(objSqlCommand.ExecuteReader());
				//if there were no rows affected - return false
				if (rdtTempCompany.Rows.Count == 0)
					blnRetVal = false;
				objSqlConnection.Close();
				}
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
			// Returns true when at least one row was deleted. An unknown key gives false.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spDelete1TempCompany";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				// If the procedure runs with SET NOCOUNT ON, ExecuteNonQuery returns -1. That is
				// not zero, so the result is true even when nothing was deleted.
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
				}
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

			// Clearing an already empty table returns false. Callers that only want the table
			// empty should not treat false as a failure.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spDeleteAllTempCompany";
				objSqlCommand.CommandText = strProdName;				
				objSqlCommand.Connection = objSqlConnection;				
			
				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
				}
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
		///Add a new row to the tblTempCompany table
		///</summary>
		///<param name="vdrTempCompany">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted)
		{
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			clsDALTempCompanyParameter objclsDALTempCompanyParameter = new clsDALTempCompanyParameter();

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertTempCompany";
				objSqlCommand.CommandText = strProdName;
				// The Insert operation adds no @lngPK. The key comes from the database and is read
				// back from the procedure's result.
				objclsDALTempCompanyParameter.SetParameter(ref objSqlCommand, vdrTempCompany, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = objSqlConnection;

				objSqlConnection.Open();
				//Insert the row and retrieve the auto-incremented ID back,
				//so that the user is able to see it (typically in a textbox or datagrid)
				rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
				objSqlConnection.Close();
				}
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
		///Add a new row to the tblTempCompany table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrTempCompany">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation
		public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, 
										ref int rintPKRowJustInserted,
										ref SqlConnection rcnn, 
										ref SqlTransaction rtrn)
		{
			// The caller owns the connection and transaction. The connection must already be open
			// and rtrn must belong to it. This method neither opens, commits, rolls back nor
			// closes anything, so a failure here leaves the rollback to the caller.
			bool blnRetVal = true;
			string strProdName = "";
			clsDALTempCompanyParameter objclsDALTempCompanyParameter = new clsDALTempCompanyParameter();

			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertTempCompany";
				objSqlCommand.CommandText = strProdName;
				objclsDALTempCompanyParameter.SetParameter(ref objSqlCommand, vdrTempCompany, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = rcnn;				//connection and transaction passed as arguments
				// SqlCommand refuses to run on a connection with a pending local transaction
				// unless that transaction is assigned here.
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
		///Updates a row in the tblTempCompany table
		///</summary>
		///<param name="vdrTempCompany">Row that is to be updated</param>
		public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany)
		{
			// Returns false when no row matched the key carried in the row passed in.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;
			clsDALTempCompanyParameter objclsDALTempCompanyParameter = new clsDALTempCompanyParameter();
			
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection objSqlConnection = new SqlConnection(strCnn))
				{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdateTempCompany";
				objSqlCommand.CommandText = strProdName;
				// With Update the helper also adds @lngPK, taken from the row, which is how the
				// procedure finds the row to change.
				objclsDALTempCompanyParameter.SetParameter(ref objSqlCommand, vdrTempCompany, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = objSqlConnection;			

				objSqlConnection.Open();
				intRowsAffected = objSqlCommand.ExecuteNonQuery();
				//if there were no rows affected - return false
				if (intRowsAffected == 0)
					blnRetVal = false;
				objSqlConnection.Close();
				}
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
		///Updates a row in the tblTempCompany table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrTempCompany">Row that is to be updated</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation.
		public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany,
									ref SqlConnection rcnn, 
									ref SqlTransaction rtrn)
		{
			// Runs inside the caller's open transaction. A false result does not undo anything, so
			// the caller decides whether to roll back.
			bool blnRetVal = true;
			string strProdName = "";
			int intRowsAffected = 0;
			clsDALTempCompanyParameter objclsDALTempCompanyParameter = new clsDALTempCompanyParameter();
			
			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdateTempCompany";
				objSqlCommand.CommandText = strProdName;
				objclsDALTempCompanyParameter.SetParameter(ref objSqlCommand, vdrTempCompany, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = rcnn;						//connection and transaction passed as arguments
				objSqlCommand.Transaction = rtrn;

				// A zero count means no row matched the key. Like the other writes, -1 under
				// NOCOUNT reads as success.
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
	//END: class clsDALTempCompany
}
//END: namespace DORVAVO
