/*
 * Reads and writes invoice item rows through SQL Server stored procedures, with one public method
 * per procedure. Each method without connection arguments asks clsConnection for a connection
 * string, opens its own SqlConnection, runs one command and closes it. The InsertRow and UpdateRow
 * overloads that take a connection and transaction instead run on the caller's open connection
 * inside the caller's transaction, and leave opening, committing and closing to the caller. Row
 * values for insert and update come from clsDALInvoiceItemParameter.SetParameter, while the select
 * and delete methods add their single key parameter themselves. Every catch block rethrows, so
 * failures reach the caller as exceptions rather than as a false result.
 */
using System;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary> 
	/// Summary description for clsDALInvoiceItem</summary> 
	public class clsDALInvoiceItem
	{
		/// <summary>
		/// Loads the row whose key is vintPK into the caller's table. It returns true only when the
		/// connection lookup reported success and the table holds at least one row afterwards.
		/// </summary>
		public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			 
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				// The success flag from the connection lookup becomes the starting result; later
				// steps can only turn it to false, never back to true.
				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);

				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(); 

				cmd.CommandType = System.Data.CommandType.StoredProcedure;


				
				str_SQLProcName = "spSelect1InvoiceItem";


				cmd.CommandText = str_SQLProcName; 
				// The key goes in as @lngPK; the name must match the procedure's parameter name
				// because SqlClient binds stored-procedure parameters by name.
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				 cmd.Connection = cn; 
				cn.Open();

				// DataTable.Load merges the reader's rows into whatever the table already holds
				// rather than clearing it first.
				rdtInvoiceItem.Load(cmd.ExecuteReader()); 

				// Count covers the whole table, so rows present before the call also count: a
				// table passed in with two rows gives true even when vintPK matches nothing.
				if (rdtInvoiceItem.Rows.Count == 0)
				{ 
					bln_Result = false; 
				} 

				cn.Close();


			}
			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				System.Data.DataRow[] Errors; 
				//when an exception of type ConstraintException occurs, 
				//call the GetErrors method of the DataTable to get an array of DataRows that contain errors. 
				Errors = rdtInvoiceItem.GetErrors();
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 

		/// <summary>
		/// Loads every row spSelectAllInvoiceItem returns into the caller's table, following the
		/// same steps as SelectRow but with no parameter. False means the table is empty after
		/// loading.
		/// </summary>
		public bool SelectRows(ref DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
				 
			try
			{
				
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);

				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(); 

				cmd.CommandType = System.Data.CommandType.StoredProcedure;


				
					
				str_SQLProcName = "spSelectAllInvoiceItem";


				cmd.CommandText = str_SQLProcName; 
				 cmd.Connection = cn; 
				cn.Open();

				rdtInvoiceItem.Load(cmd.ExecuteReader()); 

				if (rdtInvoiceItem.Rows.Count == 0)
				{ 
					bln_Result = false; 
				} 

				cn.Close();


			}
			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				System.Data.DataRow[] Errors; 
				//when an exception of type ConstraintException occurs, 
				//call the GetErrors method of the DataTable to get an array of DataRows that contain errors. 
				Errors = rdtInvoiceItem.GetErrors();
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 

 
		/// <summary>
		/// Deletes the row with key vintPK and returns false when the procedure reports zero
		/// affected rows, for example for a key that does not exist.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			int int_RecordsAffected = 0; 
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);
				 
				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spDelete1InvoiceItem";
				cmd.CommandText = str_SQLProcName; 
				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				 cmd.Connection = cn; 
				cn.Open();

				// ExecuteNonQuery returns the rows affected by the procedure's statements. If the
				// procedure turns on SET NOCOUNT it returns -1, which is not zero, so the result
				// stays true.
				int_RecordsAffected = cmd.ExecuteNonQuery(); 

				if (int_RecordsAffected == 0) {
					bln_Result = false; 
				} 
				cn.Close();
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 

		

		/// <summary>
		/// Removes all invoice items in one procedure call; an already empty table gives zero
		/// affected rows and so a false result, not an exception.
		/// </summary>
		public bool DeleteRows()
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			int int_RecordsAffected = 0; 
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);
				 
				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spDeleteAllInvoiceItem";
				cmd.CommandText = str_SQLProcName; 
				 cmd.Connection = cn; 
				cn.Open();

				int_RecordsAffected = cmd.ExecuteNonQuery(); 

				if (int_RecordsAffected == 0) {
					bln_Result = false; 
				} 
				cn.Close();
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 


		/// <summary>
		/// Inserts the row's values and hands back the new key through rintPKRowJustInserted. The
		/// result reflects only the connection-string lookup, since a failed insert surfaces as an
		/// exception.
		/// </summary>
		public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref System.Int32 rintPKRowJustInserted)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = "";

			clsDALInvoiceItemParameter objParam = new clsDALInvoiceItemParameter();
			 
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);

				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spInsertInvoiceItem"; 
				cmd.CommandText = str_SQLProcName; 
			    // SetParameter fills the command's parameters from the row; the Insert flag
			    // selects the insert form of the parameter set.
			    objParam.SetParameter(ref cmd, vdrInvoiceItem, clsEnum.enmSQLOperation.Insert);
				 cmd.Connection = cn; 
				cn.Open();

				// ExecuteScalar returns the first column of the first row the procedure selects.
				// The unboxing cast needs that value to be a non-null int; anything else throws
				// and reaches the caller through the catch blocks.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar(); 
				    
				cn.Close();
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 



		/// <summary>
		/// Same insert as the overload above, but run on rcnn inside rtrn. The caller must pass an
		/// open connection and the transaction begun on it, and commits or rolls back afterwards.
		/// The method neither opens nor closes the connection, and it returns true whenever it
		/// returns.
		/// </summary>
		public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref System.Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			
			clsDALInvoiceItemParameter objParam = new clsDALInvoiceItemParameter();
			 
			try
			{ 
								
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spInsertInvoiceItem"; 
				cmd.CommandText = str_SQLProcName; 
			    objParam.SetParameter(ref cmd, vdrInvoiceItem, clsEnum.enmSQLOperation.Insert);
				 cmd.Connection = rcnn; 
				 // SqlClient refuses to run a command on a connection with a pending local
				 // transaction unless the command's Transaction is set to that transaction, so
				 // this assignment is required.
				 cmd.Transaction = rtrn;
				 
				rintPKRowJustInserted = (int)cmd.ExecuteScalar(); 
				   
				
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		}
		 


		/// <summary>
		/// Updates the stored row from vdrInvoiceItem's values on a connection of its own. It
		/// returns false when zero rows were affected, for example when the row is no longer in the
		/// table.
		/// </summary>
		public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			int int_RecordsAffected = 0; 
			clsDALInvoiceItemParameter objParam = new clsDALInvoiceItemParameter();
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);

				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);


				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spUpdateInvoiceItem"; 
				cmd.CommandText = str_SQLProcName; 
			    objParam.SetParameter(ref cmd, vdrInvoiceItem, clsEnum.enmSQLOperation.Update);
				 cmd.Connection = cn; 
				cn.Open();

				int_RecordsAffected = cmd.ExecuteNonQuery(); 
				    
				if (int_RecordsAffected == 0) {
					bln_Result = false; 
				} 
				cn.Close();
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 


        /// <summary>
        /// Runs the same update on the caller's open connection and transaction, leaving commit,
        /// rollback and closing to the caller. Zero affected rows give false without undoing
        /// anything else in the transaction.
        /// </summary>
        public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			
			int int_RecordsAffected = 0; 
			clsDALInvoiceItemParameter objParam = new clsDALInvoiceItemParameter();
			try
			{ 				

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
					
				str_SQLProcName = "spUpdateInvoiceItem"; 
				cmd.CommandText = str_SQLProcName; 
			    objParam.SetParameter(ref cmd, vdrInvoiceItem,  clsEnum.enmSQLOperation.Update);
				 cmd.Connection = rcnn; 
				 cmd.Transaction = rtrn;

				int_RecordsAffected = cmd.ExecuteNonQuery(); 
				    
				if (int_RecordsAffected == 0) {
					bln_Result = false; 
				} 
				
			}

			catch (System.Data.SqlClient.SqlException)
			{
				bln_Result = false; 
				throw; 
			}
			catch (Exception)
			{
				bln_Result = false; 
				throw; 
			}

			return bln_Result;
			 
		} 


			




		
		 
		public bool SelectByFKInvoice(int vintFK,ref  DORVAVO.Datasets.Standard.dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
		{ 
			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			 
			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

                bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);

				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(); 
				cmd.CommandType = System.Data.CommandType.StoredProcedure;


				
				str_SQLProcName = "spSelectByFKForInvoiceItemByInvoice"; 
				 
					 cmd.CommandText = str_SQLProcName; 
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				 cmd.Connection = cn; 
				cn.Open();
				rdtInvoiceItem.Load(cmd.ExecuteReader()); 

				if (rdtInvoiceItem.Rows.Count == 0)
				{ 
					bln_Result = false; 
				} 

				cn.Close();


			}
			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				System.Data.DataRow[] Errors; 
				//when an exception of type ConstraintException occurs, 
				//call the GetErrors method of the DataTable to get an array of DataRows that contain errors. 
				Errors = rdtInvoiceItem.GetErrors();
				
				bln_Result = false; 
				throw Ex; 
			} 
			return bln_Result;
			 
		}
		 
		/// <summary>
		/// Deletes every item of invoice vintFK. An invoice with no items yields zero affected rows
		/// and a false result, so false here can simply mean there was nothing to delete.
		/// </summary>
		public bool DeleteByFKInvoice(int vintFK)
		{ 

			bool bln_Result = true; 
			string str_SQLProcName = ""; 
			string str_DSN = ""; 
			int int_RecordsAffected = 0; 

			try
			{ 
				clsConnection objConnectionInfo = new clsConnection(); 

				bln_Result = objConnectionInfo.GetConnectionString(ref str_DSN);
				 
				System.Data.SqlClient.SqlConnection cn = new System.Data.SqlClient.SqlConnection(str_DSN);
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(); 
				cmd.CommandType = System.Data.CommandType.StoredProcedure;

				str_SQLProcName = "spDeleteByFKForInvoiceItemByInvoice";
				cmd.CommandText = str_SQLProcName; 
				cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				 cmd.Connection = cn; 
				cn.Open();
				
				int_RecordsAffected = cmd.ExecuteNonQuery(); 
				
				if (int_RecordsAffected == 0) {
					bln_Result = false; 
				} 
				cn.Close();
			}

			catch (System.Data.SqlClient.SqlException Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}
			catch (Exception Ex)
			{
				bln_Result = false; 
				throw Ex; 
			}

			return bln_Result;
			 
		} 

		
	}
} 
