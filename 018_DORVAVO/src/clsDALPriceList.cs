using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	///<summary>
	///Manages CRUD operations on tblPriceList.
	///</summary>
	public class clsDALPriceList
	{
		#region Public Subroutines and Functions

		///<summary>
		///Returns all columns from the table.
		///</summary>
		///<param name="vintPK">Primary key of the row whose values are to be retrieved from the table.</param>
		///<param name="rdtPriceList">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRow(int vintPK, ref dstPriceList.tblPriceListDataTable rdtPriceList)
		{
			// Returns true only when a row is found. A missing key returns false; errors are
			// rethrown to the caller.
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
				strProdName = "spSelect1PriceList";
				objSqlCommand.CommandText = strProdName;
				// Bound by name as @lngPK, so the name must match the stored procedure's
				// parameter.
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				try
				{
					// Load appends to the caller's table. Existing rows count toward the check below,
					// so false means only that the table is still empty.
					rdtPriceList.Load(objSqlCommand.ExecuteReader());
					//if there were no rows affected - return false
					if (rdtPriceList.Rows.Count == 0)
						blnRetVal = false;
				}
				finally
				{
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
		///<param name="rdtPriceList">Reference to the instance of the datatable that contains the retrieved data.</param>
		public bool SelectRows(ref dstPriceList.tblPriceListDataTable rdtPriceList)
		{
			// Returns false for an empty price list. That is an expected result, since real
			// failures throw.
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
				strProdName = "spSelectAllPriceList";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				try
				{
					rdtPriceList.Load(objSqlCommand.ExecuteReader());
					//if there were no rows affected - return false
					if (rdtPriceList.Rows.Count == 0)
						blnRetVal = false;
				}
				finally
				{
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
			// Returns true when at least one row was deleted and false for an unknown key.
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
				strProdName = "spDelete1PriceList";
				objSqlCommand.CommandText = strProdName;
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				objSqlCommand.Connection = objSqlConnection;
			
				objSqlConnection.Open();
				try
				{
					// Under SET NOCOUNT ON this returns -1, which passes the zero check, so the method
					// reports success even when nothing was removed.
					intRowsAffected = objSqlCommand.ExecuteNonQuery();
					//if there were no rows affected - return false
					if (intRowsAffected == 0)
						blnRetVal = false;
				}
				finally
				{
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

			// Returns false when there was nothing to delete. Callers that only want the table
			// empty should not treat this as failure.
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
				strProdName = "spDeleteAllPriceList";
				objSqlCommand.CommandText = strProdName;				
				objSqlCommand.Connection = objSqlConnection;				
			
				objSqlConnection.Open();
				try
				{
					intRowsAffected = objSqlCommand.ExecuteNonQuery();
					//if there were no rows affected - return false
					if (intRowsAffected == 0)
						blnRetVal = false;
				}
				finally
				{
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
		///Add a new row to the tblPriceList table
		///</summary>
		///<param name="vdrPriceList">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		public bool InsertRow(dstPriceList.tblPriceListRow vdrPriceList, ref int rintPKRowJustInserted)
		{
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			clsDALPriceListParameter objclsDALPriceListParameter = new clsDALPriceListParameter();

			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertPriceList";
				objSqlCommand.CommandText = strProdName;
				// Insert does not add @lngPK. The key is generated by the database and returned by
				// the procedure.
				objclsDALPriceListParameter.SetParameter(ref objSqlCommand, vdrPriceList, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = objSqlConnection;

				objSqlConnection.Open();
				try
				{
					//Insert the row and retrieve the auto-incremented ID back,
					//so that the user is able to see it (typically in a textbox or datagrid)
					rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
				}
				finally
				{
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
		///Add a new row to the tblPriceList table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrPriceList">New row that is to be added to the table</param>
		///<param name="rintPKRowJustInserted">Primary key of the new row that is added</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation
		public bool InsertRow(dstPriceList.tblPriceListRow vdrPriceList, 
										ref int rintPKRowJustInserted,
										ref SqlConnection rcnn, 
										ref SqlTransaction rtrn)
		{
			// The caller supplies an open connection and a transaction started on it, and keeps
			// ownership of both. No commit, rollback or close happens here, so on an exception the
			// caller must roll back.
			bool blnRetVal = true;
			string strProdName = "";
			clsDALPriceListParameter objclsDALPriceListParameter = new clsDALPriceListParameter();

			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spInsertPriceList";
				objSqlCommand.CommandText = strProdName;
				objclsDALPriceListParameter.SetParameter(ref objSqlCommand, vdrPriceList, clsEnum.enmSQLOperation.Insert);
				objSqlCommand.Connection = rcnn;				//connection and transaction passed as arguments
				// The command must carry the pending transaction of its connection, or execution
				// is refused.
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
		///Updates a row in the tblPriceList table
		///</summary>
		///<param name="vdrPriceList">Row that is to be updated</param>
		public bool UpdateRow(dstPriceList.tblPriceListRow vdrPriceList)
		{
			// Returns false when no row matched the key held in the row passed in.
			bool blnRetVal = true;
			string strProdName = "";
			string strCnn = "";
			int intRowsAffected = 0;
			clsDALPriceListParameter objclsDALPriceListParameter = new clsDALPriceListParameter();
			
			try
			{
				clsConnection objClsConnection = new clsConnection();
				blnRetVal = objClsConnection.GetConnectionString(ref strCnn);

				SqlConnection objSqlConnection = new SqlConnection(strCnn);
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdatePriceList";
				objSqlCommand.CommandText = strProdName;
				// Update adds @lngPK from the row, so the row must hold the key of an existing
				// record.
				objclsDALPriceListParameter.SetParameter(ref objSqlCommand, vdrPriceList, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = objSqlConnection;			

				objSqlConnection.Open();
				try
				{
					intRowsAffected = objSqlCommand.ExecuteNonQuery();
					//if there were no rows affected - return false
					if (intRowsAffected == 0)
						blnRetVal = false;
				}
				finally
				{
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
		///Updates a row in the tblPriceList table using the connection and transaction
		///passed to this function
		///</summary>
		///<param name="vdrPriceList">Row that is to be updated</param>
		///<param name="rcnn">Connection that is to be used</param>
		///<param name="rtrn">Transaction that is to be used</param>
		//This signature is used when this DAL is a secondary table in a master-detail operation.
		public bool UpdateRow(dstPriceList.tblPriceListRow vdrPriceList,
									ref SqlConnection rcnn, 
									ref SqlTransaction rtrn)
		{
			// Runs inside the caller's transaction. False only reports that no row matched;
			// nothing is undone here.
			bool blnRetVal = true;
			string strProdName = "";
			int intRowsAffected = 0;
			clsDALPriceListParameter objclsDALPriceListParameter = new clsDALPriceListParameter();
			
			try
			{
				SqlCommand objSqlCommand = new SqlCommand();
				objSqlCommand.CommandType = CommandType.StoredProcedure;
				strProdName = "spUpdatePriceList";
				objSqlCommand.CommandText = strProdName;
				objclsDALPriceListParameter.SetParameter(ref objSqlCommand, vdrPriceList, clsEnum.enmSQLOperation.Update);
				objSqlCommand.Connection = rcnn;						//connection and transaction passed as arguments
				objSqlCommand.Transaction = rtrn;

				// Zero means no match. A -1 under SET NOCOUNT ON is treated as success.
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
	//END: class clsDALPriceList
}
//END: namespace DORVAVO
