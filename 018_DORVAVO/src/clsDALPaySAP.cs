/*
 * Gives row-level database access to the PaySAP table through stored procedures: it reads one row
 * by key, all rows, or the rows for a Pay key into a caller-supplied typed table, and it inserts,
 * updates and deletes rows. Each standalone method gets a connection string from clsConnection,
 * opens its own SqlConnection, runs one procedure and closes the connection. The insert and update
 * overloads that take a connection and a transaction instead run inside the caller's open
 * transaction and leave opening, committing and closing to the caller. Insert and update get their
 * parameters from clsDALPaySAPParameter. A false result means no row was found or affected, while
 * errors arrive as rethrown exceptions.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
		/// <summary>
		/// DebuggerStepThrough makes the debugger step over these methods rather than into them.
		/// </summary>
		[DebuggerStepThrough()]
		public class clsDALPaySAP
		{
			  /// <summary>
			  /// Loads the row whose key is vintPK into rdtPaySAP and returns false when the table
			  /// is empty afterwards.
			  /// </summary>
			  public bool SelectRow(int vintPK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            // The connection-string result is stored in blnOutcome and only
					            // ever set to false later. A false from GetConnectionString
					            // therefore makes the method return false even if the query then
					            // runs and finds a row.
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);                             
				
                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString );
                                SqlCommand  cmd = new System.Data.SqlClient.SqlCommand () ;
                                cmd.CommandType  = System.Data.CommandType.StoredProcedure ;
                                strSQLStatement = "spSelect1PaySAP";
                                cmd.CommandText  = strSQLStatement;
                                  // Parameters of a stored-procedure command are matched by name,
                                  // so @lngPK must match the name declared by spSelect1PaySAP.
                                  cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                                cmd.Connection = conn;
                                conn.Open();
                                // DataTable.Load merges the reader's rows into whatever rdtPaySAP
                                // already holds, and the count below covers every row in the
                                // table. Pass an empty table if false is to mean that the key was
                                // not found; a table that already has 2 rows gives true even when
                                // the key matches nothing.
                                rdtPaySAP.Load (cmd.ExecuteReader());
				                if (rdtPaySAP.Rows.Count == 0)
				                {
                                     blnOutcome = false;
				                }
                                conn.Close();
				           }
				           catch (SqlException Exc)
				           {
				                blnOutcome = false;
				                throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;
					            throw Exc;
				           }

				          return blnOutcome;
				      }

			  /// <summary>
			  /// Loads every row returned by spSelectAllPaySAP into rdtPaySAP. False means the
			  /// table ended up empty, for example when an empty table was passed and the procedure
			  /// returned no rows.
			  /// </summary>
			  public bool SelectRows(ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);                             
				
                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString );
                                SqlCommand  cmd = new System.Data.SqlClient.SqlCommand () ;
                                cmd.CommandType  = System.Data.CommandType.StoredProcedure ;
                                strSQLStatement = "spSelectAllPaySAP";
                                cmd.CommandText  = strSQLStatement;
                                cmd.Connection = conn;
                                conn.Open();
                                rdtPaySAP.Load (cmd.ExecuteReader());
				                if (rdtPaySAP.Rows.Count == 0)
				                {
                                     blnOutcome = false;
				                }
                                conn.Close();
				           }
				           catch (SqlException Exc)
				           {
				                blnOutcome = false;
				                throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;
					            throw Exc;
				           }

				          return blnOutcome;
				      }

			 	  /// <summary>
			 	  /// Deletes the row with key vintPK on its own connection. The affected-row count
			 	  /// from ExecuteNonQuery decides the result, so a key with no matching row gives
			 	  /// false rather than an exception. For example, deleting the same key twice would
			 	  /// give true and then false.
			 	  /// </summary>
			 	  public bool DeleteRow(int vintPK)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
                           int lngRecordsAffected=0; 
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					           blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new SqlConnection(strConnString);
                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spDelete1PaySAP";
                                cmd.CommandText = strSQLStatement;
                                  cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                                cmd.Connection = conn;
                                conn.Open();
                                // ExecuteNonQuery returns the number of rows the procedure reports
                                // as changed; that number, not an exception, is what signals a
                                // missing row here.
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            if (lngRecordsAffected == 0)
					            {
							        blnOutcome = false; 
					            }
								conn.Close();
				           }
				           catch (SqlException Exc)
				           {
                               blnOutcome = false;	
					           throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;		
					            throw Exc;
				           }
				           return blnOutcome;
                  }


			 	  /// <summary>
			 	  /// Runs spDeleteAllPaySAP with no parameters. False means nothing was removed,
			 	  /// which is also the result on a table that was already empty.
			 	  /// </summary>
			 	  public bool DeleteRows()
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
                           int lngRecordsAffected=0; 
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					           blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new SqlConnection(strConnString);
                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spDeleteAllPaySAP";
                                cmd.CommandText = strSQLStatement;
 
                                cmd.Connection = conn;
                                conn.Open();
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            if (lngRecordsAffected == 0)
					            {
							        blnOutcome = false; 
					            }
								conn.Close();
				           }
				           catch (SqlException Exc)
				           {
                               blnOutcome = false;	
					           throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;		
					            throw Exc;
				           }
				           return blnOutcome;
                  }


				  /// <summary>
				  /// Inserts vdrPaySAP through a connection it opens itself and hands the new key
				  /// back through rintPKRowJustInserted; this method does not write that key into
				  /// the row.
				  /// </summary>
				  public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
                          // A new parameter builder is made on each call; it keeps no state
                          // between calls.
                          clsDALPaySAPParameter clsDALPaySAPParameter = new clsDALPaySAPParameter();
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new SqlConnection(strConnString);
                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spInsertPaySAP";
                                cmd.CommandText = strSQLStatement;
 
                                // Insert mode is passed, the mode in which the parameter builders
                                // shown here leave out @lngPK.
                                clsDALPaySAPParameter.SetParameter(ref cmd, vdrPaySAP, clsEnum.enmSQLOperation.Insert);
                                cmd.Connection = conn;
                                conn.Open();
 
                                // ExecuteScalar returns the first column of the first row the
                                // procedure produces. The unboxing cast needs that value to be a
                                // boxed Int32, so a null or a decimal value throws, and
                                // rintPKRowJustInserted then keeps its previous value.
                                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
								conn.Close();
				           }
				           catch (SqlException Exc)
				           {
                                blnOutcome = false;	
					            throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;	
					            throw Exc;
				           }
				           return blnOutcome;
                  }


 
				  /// <summary>
				  /// Same insert, but run on the caller's connection and transaction. The
				  /// connection must already be open with the transaction begun on it. Nothing here
				  /// opens, commits or closes, so the new row stays uncommitted until the caller
				  /// commits, and a rollback removes it. This lets several inserts form one unit of
				  /// work.
				  /// </summary>
				  public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                          clsDALPaySAPParameter clsDALPaySAPParameter = new clsDALPaySAPParameter();
				           try
				           {

                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spInsertPaySAP";
                                cmd.CommandText = strSQLStatement;
 
                                clsDALPaySAPParameter.SetParameter(ref cmd, vdrPaySAP, clsEnum.enmSQLOperation.Insert);
                                cmd.Connection = rcnn;
                                // SqlClient refuses to run a command on a connection that has a
                                // pending local transaction unless the command's Transaction is
                                // set to that transaction, so this assignment is needed even
                                // though rtrn already belongs to rcnn.
                                cmd.Transaction = rtrn;
 
                                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				           }
				           catch (SqlException Exc)
				           {
                                blnOutcome = false;	
					            throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;	
					            throw Exc;
				           }
				           return blnOutcome;
                  }
				 
	              /// <summary>
	              /// Updates one row through a fresh connection. False means ExecuteNonQuery
	              /// reported zero affected rows for the key carried by vdrPaySAP.
	              /// </summary>
	              public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
    	                   int lngRecordsAffected=0;
                           clsDALPaySAPParameter clsDALPaySAPParameter = new clsDALPaySAPParameter();
                           
 				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString);
                                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                                strSQLStatement = "spUpdatePaySAP";
                                cmd.CommandText = strSQLStatement;
 
                                // Update mode is the one in which the parameter builders shown
                                // here add the row key as @lngPK alongside the data columns.
                                clsDALPaySAPParameter.SetParameter(ref cmd, vdrPaySAP, clsEnum.enmSQLOperation.Update);
                                cmd.Connection = conn;
                                conn.Open();
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            if (lngRecordsAffected == 0)
					            {
							        blnOutcome = false; 
					            }
                                conn.Close();
				           }
				           catch (SqlException Exc)
				           {
				                blnOutcome = false; 
				                throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false; 
					            throw Exc;
				           }

				           return blnOutcome;
                 }
 
	              /// <summary>
	              /// Transactional variant of UpdateRow. It uses the caller's open connection and
	              /// transaction, so the change is not committed until the caller commits. The
	              /// zero-rows check still yields false inside the transaction.
	              /// </summary>
	              public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
    	                   int lngRecordsAffected=0;
                          clsDALPaySAPParameter clsDALPaySAPParameter = new clsDALPaySAPParameter();
                           
 				           try
				           {

                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spUpdatePaySAP";
                                cmd.CommandText = strSQLStatement;
 
                                clsDALPaySAPParameter.SetParameter(ref cmd, vdrPaySAP, clsEnum.enmSQLOperation.Update);
                                cmd.Connection = rcnn;
                                cmd.Transaction = rtrn;
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            // A zero count only sets the return value; nothing is rolled back
					            // here, so the caller decides whether false should end its
					            // transaction.
					            if (lngRecordsAffected == 0)
					            {
							        blnOutcome = false; 
					            }

				           }
				           catch (SqlException Exc)
				           {
				                blnOutcome = false; 
				                throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false; 
					            throw Exc;
				           }

				           return blnOutcome;
                 }
 

			 /// <summary>
			 /// Loads into rdtPaySAP the rows that spSelectByFKForPaySAPByPay returns for the Pay
			 /// key vintFK. A key with no PaySAP rows gives false, which is an ordinary outcome
			 /// rather than an error.
			 /// </summary>
			 public bool SelectByFKPay(int vintFK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
				     {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);
 
                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString );
                                SqlCommand  cmd = new System.Data.SqlClient.SqlCommand () ;
                                cmd.CommandType  = System.Data.CommandType.StoredProcedure ;
                                strSQLStatement = "spSelectByFKForPaySAPByPay";
                                cmd.CommandText  = strSQLStatement;
                                   // The foreign key is passed as @lngFK, not as the @lngPK used
                                   // by the single-row methods.
                                   cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value =vintFK;

                                cmd.Connection = conn;
                                conn.Open();
                                rdtPaySAP.Load (cmd.ExecuteReader());
				                if (rdtPaySAP.Rows.Count == 0)
				                {
                                     blnOutcome = false;
				                }
                                conn.Close();
				           }
				           catch (SqlException Exc)
				           {
				                blnOutcome = false;
				                throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;
					            throw Exc;
				           }

				          return blnOutcome;
				   }
 

			 	  /// <summary>
			 	  /// Removes the PaySAP rows tied to Pay key vintFK in one procedure call. The
			 	  /// result is true when at least one row was affected: 3 rows deleted gives true,
			 	  /// none gives false.
			 	  /// </summary>
			 	  public bool DeleteByFKPay(int vintFK)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
                           int lngRecordsAffected=0; 
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new SqlConnection(strConnString);
                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spDeleteByFKForPaySAPByPay";
                                cmd.CommandText = strSQLStatement;
                                 cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                                cmd.Connection = conn;
                                conn.Open();
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            if (lngRecordsAffected == 0)
					            {
							        blnOutcome = false; 
					            }
								conn.Close();
				           }
				           catch (SqlException Exc)
				           {
                               blnOutcome = false;	
					           throw Exc;
				           }
				           catch (Exception Exc)
				           {
                                blnOutcome = false;		
					            throw Exc;
				           }
				           return blnOutcome;
                  }

		 }

}
