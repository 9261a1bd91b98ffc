/*
 * Reads, inserts, updates and deletes title lookup rows through named stored procedures. Each
 * method creates its own connection from the string that clsConnection.GetConnectionString
 * supplies, runs one command and closes the connection again. The exceptions are the two overloads
 * that take a connection and transaction: they run on the caller's open connection and leave
 * commit and rollback to the caller. Insert and update delegate column-to-parameter mapping to
 * clsDALLUTitleParameter. Select methods load results into a caller-owned typed DataTable and
 * return false when it ends up empty.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;




namespace DORVAVO
{
	#region Class Description
       //
       //	TableName: tblLUTitle
	#endregion

	public class clsDALLUTitle
	{
		#region Methods

		#region SelectRow
		/// <summary>
		/// This method is used to select a particular tblLUTitle from the database
		/// </summary>
		/// <param name="vintPK">An integer primary key of the tblLUTitle</param>
		public bool SelectRow(int vintPK,
			ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
		{
			#region Initializations
           
			bool pblnResult = true;
			string strSproc = "";
  			// Receives the value GetConnectionString writes back, which is then used directly as
  			// the SqlConnection connection string.
  			string strKeyName = "";
            #endregion
 
          	#region Execution Code

			try
			{
            
            
				clsConnection clsConnection = new clsConnection();
				// The result flag starts as GetConnectionString's return value, and later steps
				// can only lower it to false. So a false here is returned even if the query itself
				// finds rows.
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				// The connection is opened and closed here; once Open succeeds, Close runs in a
				// finally block even if ExecuteReader or Load throws.
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
            
				cmd.CommandType = CommandType.StoredProcedure;
				strSproc = "spSelect1LUTitle";
				
				cmd.CommandText = strSproc;
				// The key is bound by name to the procedure's @lngPK parameter. With
				// CommandType.StoredProcedure, SqlClient matches by name, not by position.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
					// Load appends rows to whatever the table already held, merging by primary key
					// if one is defined. The count check below covers the whole table, so pass an
					// empty table if true should mean the key was found.
					rdtLUTitle.Load(cmd.ExecuteReader());

					if ((rdtLUTitle.Rows.Count == 0))
					{
						pblnResult = false;
					}
				}
				finally
				{
					cnn.Close();
				}
			}
            
            
			catch(SqlException exc)
			{
				// Both handlers rethrow, so on failure the caller receives the exception and never
				// a false result.
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			return pblnResult;
          #endregion
		}
		#endregion

		#region SelectRows
		/// <summary>
		/// This method is used to select all tblLUTitle rows from the database
		/// </summary>
		public bool SelectRows(
			ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
		{
			#region Initializations
           
			bool pblnResult = true;
			string strSproc = "";
  			string strKeyName = "";
            #endregion
 
          	#region Execution Code

			try
			{
            
            
				clsConnection clsConnection = new clsConnection();
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
            
				cmd.CommandType = CommandType.StoredProcedure;
				// No parameters are needed. An empty lookup table gives false rather than an
				// error.
				strSproc = "spSelectAllLUTitle";
				
				cmd.CommandText = strSproc;
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
					rdtLUTitle.Load(cmd.ExecuteReader());

					if ((rdtLUTitle.Rows.Count == 0))
					{
						pblnResult = false;
					}
				}
				finally
				{
					cnn.Close();
				}
			}
            
            
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			return pblnResult;
          #endregion
		}
		#endregion
		#region DeleteRow
		/// <summary>
		/// This method is used to delete a particular row in the tblLUTitle table
		/// </summary>
		/// <param name="vintPK">An integer primary key of the tblLUTitle</param>
		public bool DeleteRow(int vintPK)
		{
			#region Initializations
			bool pblnResult = true;
			string strSproc = "";
			string strKeyName = "";
			int rowsAffected = 0;
			#endregion
          #region Execution Code
			try
			{
                
				clsConnection clsConnection = new clsConnection();
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
            
				cmd.CommandType = CommandType.StoredProcedure;
				strSproc = "spDelete1LUTitle";
				cmd.CommandText = strSproc;

				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				
				cnn.Open();
				try
				{
					// ExecuteNonQuery returns the affected-row count, and 0 means nothing was
					// deleted, which yields false. If the procedure suppresses row counts, the
					// value is -1, which is not 0 and so counts as success.
					rowsAffected = cmd.ExecuteNonQuery();
					if ( rowsAffected == 0)
					{
						pblnResult = false;
					}
				}
				finally
				{
					cnn.Close();
				}
			}
			
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			return pblnResult;
             #endregion
		}
		#endregion

		#region DeleteRows
		/// <summary>
		/// This method is used to delete all rows in the tblLUTitle table
		/// </summary>
		public bool DeleteRows()
		{
			#region Initializations
			bool pblnResult = true;
			string strSproc = "";
			string strKeyName = "";
			int rowsAffected = 0;
			#endregion
          #region Execution Code
			try
			{
                
				clsConnection clsConnection = new clsConnection();
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
            
				cmd.CommandType = CommandType.StoredProcedure;
				// Clears the whole table in one procedure call. Running it on an already empty
				// table affects 0 rows and returns false.
				strSproc = "spDeleteAllLUTitle";
				cmd.CommandText = strSproc;


				cmd.Connection = cnn;
				
				cnn.Open();
				try
				{
					rowsAffected = cmd.ExecuteNonQuery();
					if ( rowsAffected == 0)
					{
						pblnResult = false;
					}
				}
				finally
				{
					cnn.Close();
				}
			}
			
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			return pblnResult;
             #endregion
		}
		#endregion


		#region InsertRow
		/// <summary>
		/// This method is used to insert a particular row in the tblLUTitle table
		/// </summary>
		/// <param name="vdrLUTitle">A data row of the tblLUTitle</param>
		/// <param name="rintPKRowJustInserted">A ref integer to 
		/// hold the primary key in the database of the row just inserted</param>
		public bool InsertRow(
			dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted)
		{
			#region Initializations
			bool pblnResult = true;
			string strSproc = "";
			string strKeyName = "";
			clsDALLUTitleParameter clsDAL = new clsDALLUTitleParameter();
			#endregion
			#region Execution Code

			try
			{
				clsConnection clsConnection = new clsConnection();
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
                
				cmd.CommandType = CommandType.StoredProcedure;
				strSproc = "spInsertLUTitle";
				cmd.CommandText = strSproc;
                
				// Parameters need no open connection, so they are filled before Open. Insert is
				// passed as the operation, and the builder's bool result is not checked here.
				clsDAL.SetParameter(ref cmd, vdrLUTitle, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				try
				{
					// ExecuteScalar yields the first column of the first row the procedure
					// selects, taken as the new key. The (int) unboxing needs a boxed Int32, so a
					// null result or another numeric type such as decimal throws instead of
					// assigning.
					rintPKRowJustInserted =(int) cmd.ExecuteScalar(); 
				}
				finally
				{
					cnn.Close();
				}
			}
                
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			// Inserts have no row-count check. The result is GetConnectionString's value once
			// ExecuteScalar succeeds.
			return pblnResult;
              #endregion
		}
		#endregion

	    #region InsertRow (with transaction)
        /// <summary>
        /// This method is used to insert a particular row in the 
        /// tblLUTitle table
        /// </summary>
        /// <param name="vdrLUTitle">A data row of the 
        /// tblLUTitle</param>
        /// <param name="rintPKRowJustInserted">A ref integer to hold the 
        /// primary key in the database of the row just inserted</param>
        public bool InsertRow(
            dstLUTitle.tblLUTitleRow vdrLUTitle, 
            ref int rintPKRowJustInserted, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            #region Initializations
            bool pblnResult = true;
            string strSproc = "";
            clsDALLUTitleParameter clsDAL = new clsDALLUTitleParameter();
            #endregion
            #region Execution Code
            try
            {

                // Nothing is opened or closed here. rcnn must already be open with rtrn begun on
                // it, and the caller commits or rolls back, for example after several inserts.
                SqlCommand cmd = new SqlCommand();
               
                cmd.CommandType = CommandType.StoredProcedure;
                strSproc = "spInsertLUTitle";
                cmd.CommandText = strSproc;

                clsDAL.SetParameter(
                    ref cmd, 
                    vdrLUTitle, 
                    clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires the command's Transaction to match the connection's pending
                // local transaction. Without this line, execution throws
                // InvalidOperationException.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                
            }

            catch (SqlException exc)
            {
                pblnResult = false;
                throw exc;
            }
            catch (Exception exm)
            {
                pblnResult = false;
                throw exm;
            }
            // With no GetConnectionString call the flag is never lowered, so this overload returns
            // true whenever the insert does not throw.
            return pblnResult;
            #endregion
        }
	    #endregion
		#region UpdateRow
		/// <summary>
		/// This method is used to update a particular row in the tblLUTitle table
		/// </summary>
		/// <param name="vdrLUTitle">A data row of the tblLUTitle</param>
		public  bool UpdateRow
			(dstLUTitle.tblLUTitleRow vdrLUTitle)
		{
			#region Initializations
			bool pblnResult = true;
			string strSproc = "";
			string strKeyName = "";
			int rowsAffected = 0;
			clsDALLUTitleParameter clsDAL = new clsDALLUTitleParameter();
			#endregion
			#region Execution Code

			try
			{
				clsConnection clsConnection = new clsConnection();
				pblnResult = clsConnection.GetConnectionString(ref strKeyName);
                
				SqlConnection cnn = new SqlConnection(strKeyName);
				SqlCommand cmd = new SqlCommand();
                
				cmd.CommandType = CommandType.StoredProcedure;
				strSproc = "spUpdateLUTitle";
				cmd.CommandText = strSproc;
                
				clsDAL.SetParameter(
					ref cmd, 
					vdrLUTitle, clsEnum.enmSQLOperation.Update);

				cmd.Connection = cnn;
				cnn.Open();
				try
				{
					// Zero affected rows gives false. A -1 from suppressed row counts passes as
					// success.
					rowsAffected =(int) cmd.ExecuteNonQuery();
					if ( rowsAffected == 0)
					{
						pblnResult = false;
					}
				}
				finally
				{
					cnn.Close();
				}
			}
                
			catch(SqlException exc)
			{
				pblnResult = false;
				throw exc;
			}
			catch(Exception exm)
			{
				pblnResult = false;
				throw exm;
			}
			return pblnResult;
              #endregion
		}
		#endregion

        #region UpdateRow (with transaction)
        /// <summary>
        /// This method is used to update a particular row in the tblLUTitle 
        /// table
        /// </summary>
        /// <param name="vdrLUTitle">A data row of the tblLUTitle</param>
        public  bool UpdateRow(
            dstLUTitle.tblLUTitleRow vdrLUTitle, 
		
            ref SqlConnection rcnn , 
            ref SqlTransaction rtrn)
        {
            #region Initializations
            bool pblnResult = true;
            string strSproc = "";
            int rowsAffected = 0;
            clsDALLUTitleParameter clsDAL = new clsDALLUTitleParameter();
            #endregion
            #region Execution Code

            try
            {

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strSproc = "spUpdateLUTitle";
                cmd.CommandText = strSproc;

                clsDAL.SetParameter(
                    ref cmd, 
                    vdrLUTitle, 
                    clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                rowsAffected = (int)cmd.ExecuteNonQuery();
                // A zero-row update returns false but leaves rtrn untouched. Whether to roll back
                // is the caller's decision.
                if (rowsAffected == 0)
                {
                    pblnResult = false;
                }
                
            }

            catch (SqlException exc)
            {
                pblnResult = false;
                throw exc;
            }
            catch (Exception exm)
            {
                pblnResult = false;
                throw exm;
            }
            return pblnResult;
            #endregion
        }
        #endregion
		#region miscellaneous methods
		
        /// <summary>
        /// This method is used to select the PK from title
        /// </summary>
        /// <param name="rdtLUTitle">Data table</param>
        /// <param name="vstrTitle">A title</param>
        /// <returns>Result</returns>
        public bool SelectPKFromTitle(
            ref dstLUTitle.tblLUTitleDataTable rdtLUTitle, 
            string vstrTitle)
        {
            #region Initializations
            bool pblnResult = true;
            string strSproc = "";
            string strKeyName = "";
            #endregion
            #region Execution Code
            try
            {
                clsConnection clsConnection = new clsConnection();
                pblnResult = clsConnection.GetConnectionString(ref strKeyName);

                SqlConnection cnn = new SqlConnection(strKeyName);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                // The square brackets quote the SQL Server identifier; it resolves to the same
                // procedure as the unbracketed name.
                strSproc = "[spxSelectLUTitlePKFromTitle]";
           
                cmd.CommandText = strSproc;
                // Without an explicit size, the NVarChar parameter takes its size from the string
                // passed in.
                cmd.Parameters.Add("@strTitle", SqlDbType.NVarChar).Value =
                 vstrTitle;  
                  
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // The caller reads the key from the rows loaded into rdtLUTitle. The bool only
                    // reports whether the table is non-empty after loading.
                    rdtLUTitle.Load(cmd.ExecuteReader());

                    if ((rdtLUTitle.Rows.Count == 0))
                    {
                        pblnResult = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }


            catch (SqlException exc)
            {
                pblnResult = false;
                throw exc;
            }
            catch (Exception exm)
            {
                pblnResult = false;
                throw exm;
            }
            return pblnResult;
            #endregion
        }
		#endregion
		#endregion
	}
}
