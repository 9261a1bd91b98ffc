/*
 * Reads and writes PensionExportGroup rows through stored procedures named after the operation and
 * the table. The select methods fill a caller-supplied typed table, the delete methods run a
 * procedure and check the affected-row count, and insert and update send a typed row through
 * clsDALPensionExportGroupParameter. Every method without connection arguments opens and closes a
 * connection built from clsConnection's connection string. The overloads with connection and
 * transaction arguments enlist in work the caller has already started. False marks an empty result
 * or no affected rows; failures are rethrown as exceptions.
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
		/// With this attribute the debugger steps over the class's methods instead of entering
		/// them.
		/// </summary>
		[DebuggerStepThrough()]
		public class clsDALPensionExportGroup
		{
			  /// <summary>
			  /// Fetches the group with key vintPK via spSelect1PensionExportGroup into
			  /// rdtPensionExportGroup. False means the table held no rows once loading finished.
			  /// </summary>
			  public bool SelectRow(int vintPK, ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            // Whatever GetConnectionString returns becomes the starting
					            // result. Later steps can only lower it to false, never raise it
					            // back to true.
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);                             
				
                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString );
                                SqlCommand  cmd = new System.Data.SqlClient.SqlCommand () ;
                                cmd.CommandType  = System.Data.CommandType.StoredProcedure ;
                                strSQLStatement = "spSelect1PensionExportGroup";
                                cmd.CommandText  = strSQLStatement;
                                  cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                                cmd.Connection = conn;
                                conn.Open();
                                // Load adds to the rows already in the table, and the check below
                                // counts them all. An empty table passed in is what makes false
                                // mean that no group has this key.
                                rdtPensionExportGroup.Load (cmd.ExecuteReader());
				                if (rdtPensionExportGroup.Rows.Count == 0)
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
			  /// Loads all groups from spSelectAllPensionExportGroup. With an empty table passed
			  /// in, false means there are no groups at all.
			  /// </summary>
			  public bool SelectRows(ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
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
                                strSQLStatement = "spSelectAllPensionExportGroup";
                                cmd.CommandText  = strSQLStatement;
                                cmd.Connection = conn;
                                conn.Open();
                                rdtPensionExportGroup.Load (cmd.ExecuteReader());
				                if (rdtPensionExportGroup.Rows.Count == 0)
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
			 	  /// Deletes one group by key on its own connection. The row count, not an
			 	  /// exception, reports a key that matched nothing: deleting an existing key gives
			 	  /// true, a missing one false.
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
                                strSQLStatement = "spDelete1PensionExportGroup";
                                cmd.CommandText = strSQLStatement;
                                  cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                                cmd.Connection = conn;
                                conn.Open();
                                // The number of rows the procedure reports as affected decides the
                                // result; 0 becomes false.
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
			 	  /// Clears the whole table through spDeleteAllPensionExportGroup. An already empty
			 	  /// table returns false, the same as a failed match.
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
                                strSQLStatement = "spDeleteAllPensionExportGroup";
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
				  /// Inserts vdrPensionExportGroup on a connection of its own and returns the new
				  /// key through rintPKRowJustInserted. The key is not written back into the row
				  /// here.
				  /// </summary>
				  public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
                          clsDALPensionExportGroupParameter clsDALPensionExportGroupParameter = new clsDALPensionExportGroupParameter();
				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new SqlConnection(strConnString);
                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spInsertPensionExportGroup";
                                cmd.CommandText = strSQLStatement;
 
                                // The builder fills the command before the connection is attached
                                // and opened; Insert mode means no @lngPK is added by the builders
                                // shown here.
                                clsDALPensionExportGroupParameter.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Insert);
                                cmd.Connection = conn;
                                conn.Open();
 
                                // The cast requires the procedure's first result value to be a
                                // boxed Int32. If the procedure returns a null, a decimal or no
                                // rows, the cast throws and rintPKRowJustInserted is left
                                // unchanged.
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
				  /// Inserts within the caller's transaction on rcnn, which must already be open.
				  /// The new key is returned at once, but the row only becomes permanent when the
				  /// caller commits rtrn.
				  /// </summary>
				  public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
				      {

				           bool blnOutcome = true;
                           string strSQLStatement="";
                          clsDALPensionExportGroupParameter clsDALPensionExportGroupParameter = new clsDALPensionExportGroupParameter();
				           try
				           {

                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spInsertPensionExportGroup";
                                cmd.CommandText = strSQLStatement;
 
                                clsDALPensionExportGroupParameter.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Insert);
                                cmd.Connection = rcnn;
                                // A command run on a connection with a pending local transaction
                                // must name that transaction, or SqlClient rejects the call.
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
	              /// Updates one group on a fresh connection and returns false when the procedure
	              /// reports zero affected rows for the row's key.
	              /// </summary>
	              public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
                           string strConnString="";
    	                   int lngRecordsAffected=0;
                           clsDALPensionExportGroupParameter clsDALPensionExportGroupParameter = new clsDALPensionExportGroupParameter();
                           
 				           try
				           {
					            clsConnection objConnection = new clsConnection();
					            blnOutcome=objConnection.GetConnectionString(ref strConnString);

                                SqlConnection conn = new System.Data.SqlClient.SqlConnection(strConnString);
                                SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                                strSQLStatement = "spUpdatePensionExportGroup";
                                cmd.CommandText = strSQLStatement;
 
                                // Update mode is the mode in which the builders shown here also
                                // send the row's key as @lngPK.
                                clsDALPensionExportGroupParameter.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Update);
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
	              /// Runs the update inside the caller's open transaction, so nothing here opens,
	              /// commits or closes. A false result leaves the transaction untouched for the
	              /// caller to commit or roll back.
	              /// </summary>
	              public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref SqlConnection rcnn, ref SqlTransaction rtrn)
				      {
				           bool blnOutcome = true;
                           string strSQLStatement="";
    	                   int lngRecordsAffected=0;
                          clsDALPensionExportGroupParameter clsDALPensionExportGroupParameter = new clsDALPensionExportGroupParameter();
                           
 				           try
				           {

                                SqlCommand cmd = new SqlCommand();
                                cmd.CommandType = CommandType.StoredProcedure;
                                strSQLStatement = "spUpdatePensionExportGroup";
                                cmd.CommandText = strSQLStatement;
 
                                clsDALPensionExportGroupParameter.SetParameter(ref cmd, vdrPensionExportGroup, clsEnum.enmSQLOperation.Update);
                                cmd.Connection = rcnn;
                                cmd.Transaction = rtrn;
                                lngRecordsAffected = cmd.ExecuteNonQuery();
					            // Zero affected rows gives false here too, but the transaction
					            // stays active.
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
 


 		 }

}
