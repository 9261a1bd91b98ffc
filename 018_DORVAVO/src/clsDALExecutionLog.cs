/*
 * Reads and writes tblExecutionLog rows through stored procedures, with one public method per
 * operation and no state shared between calls. Each method without a caller-supplied connection
 * gets a connection string from clsConnection, builds one stored-procedure command, and opens a
 * connection scoped by a using block. Select methods load results into the caller's typed table.
 * Insert and update let clsDALExecutionLogParameter fill the command parameters for the given
 * operation. The two overloads that take a connection and a transaction run on the caller's open
 * connection and leave the transaction to the caller. False marks a failed connection-string
 * lookup, an empty table or zero rows affected, and errors are rethrown.
 */
#region clsDALExecutionLog
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	#region clsDALExecutionLogBase
	///****************************************************
	/// clsDALExecutionLogBase
	///****************************************************
	public partial class clsDALExecutionLog
	{
        #region Methods:SELECT
		///****************************************************
		/// clsDALExecutionLog.SelectRow
		/// </summary>
		/// <param name="vintPK"></param>
		/// <param name="vdtExecutionLog"></param>
		/// <returns></returns>
		/// <remarks>
		/// Select a single row into the data table object via the stored procedure
		///****************************************************
		public bool SelectRow(
			int vintPK,
			ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog
		)
		{
            // Set to false only by the lookup or the row-count check. The catch blocks rethrow, so
            // a failure never comes back as false.
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                // The lookup's bool becomes the result, and nothing later sets it back to true.
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                // Once this block ends, cnn has been disposed, so the connection must not be used
                // after it.
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strFunctionName = "spSelect1ExecutionLog";
                cmd.CommandText = strFunctionName;
                // The key goes in as an Int named @lngPK. Because the command is a stored
                // procedure, SqlClient matches the name to the parameter that
                // spSelect1ExecutionLog declares.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;                
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds the rows to whatever the table already holds and merges rows that
                // share a primary key. Pass an empty table to get only this key's row.
                rdtExecutionLog.Load(cmd.ExecuteReader());                

                // Counts all rows in the table, including rows that were there before the call. A
                // table passed in with 4 rows returns true even when the key has no match.
                if (rdtExecutionLog.Rows.Count == 0)
                {
                    blnFunctionReturn = false;
                }

                // Close runs on success; the using block disposes the connection if an exception
                // is thrown.
                cnn.Close();
                }

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{       
                blnFunctionReturn = false;
				throw e;
			}           
			// True means the lookup succeeded and the table holds at least one row.
			return blnFunctionReturn;
		}
        ///****************************************************
		/// clsDALExecutionLog.SelectRows
		/// </summary>
		/// <param name="vdtExecutionLog"></param>
		/// <returns></returns>
		/// <remarks>
		/// Select all rows into the data table object via the stored procedure
		///****************************************************
		public bool SelectRows(
			ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog
		)
		{
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // spSelectAllExecutionLog takes no parameters, so the procedure alone decides
                // which rows come back.
                strFunctionName = "spSelectAllExecutionLog";
                cmd.CommandText = strFunctionName;   
                cmd.Connection = cnn;
                cnn.Open();
                rdtExecutionLog.Load(cmd.ExecuteReader());                

                // An empty log table read into an empty caller table returns false, the same
                // result as a missing key.
                if (rdtExecutionLog.Rows.Count == 0)
                {
                    blnFunctionReturn = false;
                }

                // Closing before the using block ends leaves Dispose nothing more to do, and the
                // rows are already loaded into the table.
                cnn.Close();
                }

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{       
                blnFunctionReturn = false;
				throw e;
			}           
			return blnFunctionReturn;
		}
		#endregion
		#region Methods:DELETE
		///****************************************************
		/// clsDALExecutionLog.DeleteRow
		/// </summary>
		/// <param name="vintPK"></param>
		/// <returns></returns>
		/// <remarks>
		/// Delete a single row based on its table primary key via the stored procedure
		///****************************************************
		public bool DeleteRow(
			Int32 vintPK
		)
        {
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";
            // Holds the count from ExecuteNonQuery. Any earlier failure throws instead of leaving
            // this at 0.
            int intRowsAffected = 0;
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strFunctionName = "spDelete1ExecutionLog";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;                
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the rows the procedure reports as affected, or -1 when
                // it reports none. -1 is not 0, so in that case the method returns true.
                intRowsAffected = cmd.ExecuteNonQuery();

                // A key with no row returns false rather than throwing. This lets callers tell a
                // missing key from a database error.
                if (intRowsAffected == 0) {
                    blnFunctionReturn = false;
                }

                cnn.Close();
                }

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			return blnFunctionReturn;
		}
        ///****************************************************
		/// clsDALExecutionLog.DeleteRows
		/// </summary>
		/// <returns></returns>
		/// <remarks>
		/// Delete a all rows via the stored procedure
		///****************************************************
		public bool DeleteRows()
        {
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Runs with no parameters. Which rows are removed is up to the procedure.
                strFunctionName = "spDeleteAllExecutionLog";
                cmd.CommandText = strFunctionName;
                     
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                // On an already empty log table the count is 0, so the method returns false. Here
                // false means nothing was removed.
                if (intRowsAffected == 0) {
                    blnFunctionReturn = false;
                }

                cnn.Close();
                }

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			return blnFunctionReturn;
		}

		#endregion
		#region Methods:INSERT

		///****************************************************
		/// clsDALExecutionLog.InsertRow
		///****************************************************
		/// <summary>
		/// Inserts the row into the ddatabase via stored procedure
		/// </summary>
		/// <param name="vdrExecutionLog"></param>
		/// <param name="rintPKRowJustInserted"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool InsertRow(
			dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted
		)
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";            
            // Within this method, the row's values reach the command only through SetParameter on
            // this object.
            clsDALExecutionLogParameter objclsDALExecutionLogParameter = new clsDALExecutionLogParameter();            
			
            try
			{
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                // A false lookup result survives to the return, because a successful insert does
                // not reset the flag.
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);               
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spInsertExecutionLog";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class                                
                objclsDALExecutionLogParameter.SetParameter(
                    ref cmd,
                    vdrExecutionLog,
                    clsEnum.enmSQLOperation.Insert
                    );

                // Only execution is inside the using block. If SetParameter throws first, the
                // connection has been created but never opened.
                using (cnn)
                {
                cmd.Connection = cnn;
                cnn.Open();
                // The first column of the first row that the procedure returns is unboxed as an
                // int. If no row comes back, the value is null, or its type is another type such
                // as decimal, the cast throws. The procedure may have inserted the row already,
                // and the key output is left unchanged.
                rintPKRowJustInserted =(int) cmd.ExecuteScalar();
                cnn.Close();
                }

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			// An insert that runs without error always sets the key and returns the lookup result.
			return blnFunctionReturn;
		}

        
        
        ///****************************************************
		/// clsDALExecutionLog.InsertRow
		///****************************************************
		/// <summary>
		/// Inserts the row into the ddatabase via stored procedure + Uses the PASSED sql connection so that transactions can be used
		/// </summary>
		/// <param name="vdrExecutionLog"></param>
		/// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool InsertRow(
			dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn
		)
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            clsDALExecutionLogParameter objclsDALExecutionLogParameter = new clsDALExecutionLogParameter();
			
            try
			{                
                // No connection is created here. rcnn must already be open, and the caller owns
                // rtrn, including its commit or rollback.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spInsertExecutionLog";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class                                
                objclsDALExecutionLogParameter.SetParameter(
                    ref cmd,
                    vdrExecutionLog,
                    clsEnum.enmSQLOperation.Insert
                    );

                cmd.Connection = rcnn;
                // SqlClient runs a command on a connection with a pending local transaction only
                // if the command's Transaction is that transaction. So rtrn must belong to rcnn.
                cmd.Transaction= rtrn;
                // If this throws, the method does not touch the caller's transaction. Rolling it
                // back is the caller's choice.
                rintPKRowJustInserted = (int) cmd.ExecuteScalar();

			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			// This path has no lookup, so the method returns true whenever the scalar is read and
			// cast without error.
			return blnFunctionReturn;
		}
		#endregion
		#region Methods:UPDATE
		///****************************************************
		/// clsDALExecutionLog.UpdateRow
		///****************************************************
		/// <summary>
		/// </summary>
		/// <param name="vdrExecutionLog"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool UpdateRow(
			dstExecutionLog.tblExecutionLogRow vdrExecutionLog
		)
        {
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";            
            int intRowsAffected = 0;
            // Within this method, the row's values reach the command only through SetParameter on
            // this object.
            clsDALExecutionLogParameter objclsDALExecutionLogParameter = new clsDALExecutionLogParameter();
            

            try
			{
                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spUpdateExecutionLog";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class
                objclsDALExecutionLogParameter.SetParameter(
                    ref cmd,
                    vdrExecutionLog,
                    clsEnum.enmSQLOperation.Update
                    );

                // The using block wraps only the execution. The parameters were already added
                // above without an open connection.
                using (cnn)
                {
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // When the update affects zero rows, the method returns false instead of throwing.
                // A -1 from a procedure that reports no count reads as success.
                if (intRowsAffected == 0) {
                    blnFunctionReturn=false;
                }

                cnn.Close();
                }
			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			// True only when the lookup succeeded and the procedure reported at least one changed
			// row.
			return blnFunctionReturn;
		}



        
        ///****************************************************
		/// clsDALExecutionLog.UpdateRow
		///****************************************************
		/// <summary>
		/// Updates the row into the ddatabase via stored procedure + Uses the PASSED sql connection so that transactions can be used
		/// </summary>
		/// <param name="vdrExecutionLog"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool UpdateRow(
            dstExecutionLog.tblExecutionLogRow vdrExecutionLog, ref SqlConnection rcnn, ref SqlTransaction rtrn
        )
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            clsDALExecutionLogParameter objclsDALExecutionLogParameter = new clsDALExecutionLogParameter();
			
            int intRowsAffected = 0;
            try
			{
                
                // Builds the command for the caller's open connection. It pairs with the
                // transactional InsertRow, so both writes can share one transaction.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spUpdateExecutionLog";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class
                objclsDALExecutionLogParameter.SetParameter(
                    ref cmd,
                    vdrExecutionLog,
                    clsEnum.enmSQLOperation.Update
                    );

                cmd.Connection = rcnn;
                // rtrn must be the transaction pending on rcnn, or SqlClient refuses to run the
                // command.
                cmd.Transaction= rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                // A false result reports that no row changed and leaves the caller's transaction
                // open.
                if (intRowsAffected == 0) {
                    blnFunctionReturn=false;
                }
			}
			catch (SqlException e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			catch (Exception e)
			{
				blnFunctionReturn = false;
				throw e;
			}
			// This path has no lookup, so only a zero row count makes the result false.
			return blnFunctionReturn;
		}		
		#endregion		
	}
	#endregion
	#region clsDALExecutionLogExtended
	///****************************************************
	/// clsDALExecutionLogExtended
	///****************************************************
    public partial class clsDALExecutionLog
    {
        #region Methods:Select
        #region Methods:By..
        #region Methods:FK      
        ///****************************************************
        /// clsDALExecutionLog.SelectByFKUser
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="vdtExecutionLog"></param>
        /// <returns></returns>
        /// <remarks>
        /// Select rows based on their table foreign key into the data table object via the stored procedure
        ///****************************************************
        public bool SelectByFKUser(
            int vintFK,
            ref dstExecutionLog.tblExecutionLogDataTable rdtExecutionLog
        )
        {
            bool blnFunctionReturn = true;
            string strFunctionName = "";
            string strConnectionString = "";
            try
            {
                //Get the connection string
                clsConnection objconnection = new clsConnection();
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Filters on the user foreign key through @lngFK. Every matching row is loaded
                // into the caller's table.
                strFunctionName = "spSelectByFKForExecutionLogByUser";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows are merged into whatever the table already holds, so pass an empty table to
                // see only this key's rows.
                rdtExecutionLog.Load(cmd.ExecuteReader());

                // One or more rows in the table give true. No match on an empty table gives false.
                if (rdtExecutionLog.Rows.Count == 0)
                {
                    blnFunctionReturn = false;
                }

                cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnFunctionReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnFunctionReturn = false;
                throw e;
            }
            return blnFunctionReturn;
        }
        #endregion
        #endregion
        #endregion 
        #region Methods:DELETE
        #region Methods:By..
        #region Methods:FK        
        ///****************************************************
        /// clsDALExecutionLog.DeleteByFKUser
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        /// <remarks>
        /// Delete records based on their table foreign key via the stored procedure
        ///****************************************************
        public bool DeleteByFKUser(
            Int32 vintFK
        )
        {
            bool blnFunctionReturn = true;
            string strFunctionName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                //Get the connection string
                clsConnection objconnection = new clsConnection();
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                using (cnn)
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every row linked to the key in one call. For example, five linked rows
                // give a count of 5 and return true.
                strFunctionName = "spDeleteByFKForExecutionLogByUser";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                // Only a count of exactly 0 turns into false. A -1 from a procedure that reports
                // no count reads as success.
                if (intRowsAffected == 0)
                {
                    blnFunctionReturn = false;
                }

                cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnFunctionReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnFunctionReturn = false;
                throw e;
            }
            // Returns the lookup result unless nothing was deleted. Errors always reach the caller
            // as exceptions.
            return blnFunctionReturn;
        }
        #endregion
        #endregion
        #endregion
    }
    #endregion
}
#endregion
