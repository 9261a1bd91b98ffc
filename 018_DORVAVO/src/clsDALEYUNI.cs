/*
 * Reads and writes rows of the EYUNI table through stored procedures, one public method per
 * operation, with no fields shared between calls. Each method without a caller-supplied connection
 * follows the same steps: it asks clsConnection for a connection string, opens its own
 * SqlConnection, runs one stored procedure and closes the connection in a finally block. Select
 * methods load the results into the typed data table that the caller passes by reference. Insert
 * and update hand the row to clsDALEYUNIParameter, which fills the command parameters for the
 * chosen operation. The overloads that take a connection and a transaction run on the caller's
 * open connection and leave opening, committing and closing to the caller. A false result comes
 * from a failed connection-string lookup, an empty table or zero rows affected, and any error is
 * rethrown.
 */
#region clsDALEYUNI
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	#region clsDALEYUNIBase
	///****************************************************
	/// clsDALEYUNIBase
	///****************************************************
	public partial class clsDALEYUNI
	{
        #region Methods:SELECT
		///****************************************************
		/// clsDALEYUNI.SelectRow
		/// </summary>
		/// <param name="vintPK"></param>
		/// <param name="vdtEYUNI"></param>
		/// <returns></returns>
		/// <remarks>
		/// Select a single row into the data table object via the stored procedure
		///****************************************************
		public bool SelectRow(
			int vintPK,
			ref dstEYUNI.tblEYUNIDataTable rdtEYUNI
		)
		{
            // Starts as true and is set to false only by the connection-string lookup or by the
            // row-count check below. The catch blocks also set it, but they rethrow, so a failure
            // reaches the caller as an exception and never as a false result.
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                // The lookup's own bool becomes the method result. A false here lasts to the
                // return even when the query succeeds, because nothing later sets the flag back to
                // true.
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                // Created outside the inner try so that the finally block can close it. It is
                // opened only inside that try, so Close always runs on a connection the try has
                // handled.
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strFunctionName = "spSelect1EYUNI";
                cmd.CommandText = strFunctionName;
                // The key goes in as an Int named @lngPK. Because CommandType is StoredProcedure,
                // SqlClient matches parameters by name, so this name must be the one
                // spSelect1EYUNI declares. A key with no row gives an empty result, not an error.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;                
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    // DataTable.Load adds the reader's rows to whatever the table already holds,
                    // and it merges incoming rows into existing rows that share a primary key. A
                    // caller that wants only this key's row should pass an empty table.
                    rdtEYUNI.Load(cmd.ExecuteReader());

                    // Counts every row in the table, not only the rows just loaded. For example, a
                    // table passed in with 2 rows returns true even when no row matches the key,
                    // while an empty table and no match returns false.
                    if (rdtEYUNI.Rows.Count == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
                    // Close runs whether Open, ExecuteReader and Load succeed or throw.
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
                // GetErrors returns the table rows that carry a row error. Load sets such errors
                // when incoming data breaks a constraint, such as a duplicate key. The exception
                // itself is then rethrown.
                DataRow[] aRows = rdtEYUNI.GetErrors();
                blnFunctionReturn = false;
				throw e;
			}           
			// Reached only when no exception escaped. True means the lookup reported success and
			// the table holds at least one row.
			return blnFunctionReturn;
		}
        ///****************************************************
		/// clsDALEYUNI.SelectRows
		/// </summary>
		/// <param name="vdtEYUNI"></param>
		/// <returns></returns>
		/// <remarks>
		/// Select all rows into the data table object via the stored procedure
		///****************************************************
		public bool SelectRows(
			ref dstEYUNI.tblEYUNIDataTable rdtEYUNI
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // spSelectAllEYUNI takes no parameters, so the command gets none, and any
                // filtering is left to the procedure.
                strFunctionName = "spSelectAllEYUNI";
                cmd.CommandText = strFunctionName;   
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    // As in SelectRow, the rows are merged into the caller's table. A second call
                    // on the same table without clearing it therefore adds no second copy of a
                    // keyed row.
                    rdtEYUNI.Load(cmd.ExecuteReader());

                    // An EYUNI table with no rows and an empty caller table give false here, the
                    // same result as a missing key in SelectRow. False in this case does not mean
                    // the call failed.
                    if (rdtEYUNI.Rows.Count == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
                    // By this point Load has read the reader to its end, so every row is already
                    // in the data table when the connection closes.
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
                DataRow[] aRows = rdtEYUNI.GetErrors();
                blnFunctionReturn = false;
				throw e;
			}           
			return blnFunctionReturn;
		}
		#endregion
		#region Methods:DELETE
		///****************************************************
		/// clsDALEYUNI.DeleteRow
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
            // Holds the count that ExecuteNonQuery reports. Any failure before that call throws
            // instead of leaving this at 0.
            int intRowsAffected = 0;
			try
			{                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strFunctionName = "spDelete1EYUNI";
                cmd.CommandText = strFunctionName;
                // Int32 and int are the same type, so this key parameter has the same form as the
                // one SelectRow sends.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;                
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    // ExecuteNonQuery returns the number of rows the procedure reports as
                    // affected. If the procedure turns row counts off, it returns -1, which is not
                    // 0, so the method returns true even when nothing was deleted.
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // A key with no row deletes nothing and returns false rather than throwing.
                    // This lets a caller tell a missing key from a database error.
                    if (intRowsAffected == 0) {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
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
			// False here means either that the lookup failed or that nothing was deleted; errors
			// never arrive as false.
			return blnFunctionReturn;
		}
        ///****************************************************
		/// clsDALEYUNI.DeleteRows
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Runs spDeleteAllEYUNI with no parameters. Which rows are removed is decided
                // entirely by the procedure.
                strFunctionName = "spDeleteAllEYUNI";
                cmd.CommandText = strFunctionName;
                     
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // On an already empty table nothing is affected, so the method returns false.
                    // Here false means that nothing was removed, not that the call failed.
                    if (intRowsAffected == 0) {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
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
		/// clsDALEYUNI.InsertRow
		///****************************************************
		/// <summary>
		/// Inserts the row into the ddatabase via stored procedure
		/// </summary>
		/// <param name="vdrEYUNI"></param>
		/// <param name="rintPKRowJustInserted"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool InsertRow(
			dstEYUNI.tblEYUNIRow vdrEYUNI, ref int rintPKRowJustInserted
		)
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";            
            // In this method, the row's values reach the command only through this object's
            // SetParameter call.
            clsDALEYUNIParameter objclsDALEYUNIParameter = new clsDALEYUNIParameter();            
			
            try
			{
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                // As in the other methods, a false from the lookup becomes the result, because
                // nothing after this line sets the flag to true.
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);               
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spInsertEYUNI";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class                                
                objclsDALEYUNIParameter.SetParameter(
                    ref cmd,
                    vdrEYUNI,
                    clsEnum.enmSQLOperation.Insert
                    );

                // SetParameter has already filled the parameters from the row for the Insert
                // operation. Its bool result does not change the flow here, so only an exception
                // from SetParameter stops the insert.
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    // ExecuteScalar returns the first column of the first row that the procedure
                    // selects, and that value is taken as the new key. The cast unboxes it, so the
                    // value must be a boxed int. If the procedure returns no row, a null or a
                    // decimal, the cast throws and rintPKRowJustInserted is not written, even
                    // though the procedure may already have inserted the row.
                    rintPKRowJustInserted =(int) cmd.ExecuteScalar();
                }
                finally
                {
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
			// An insert that runs without error always sets the key. It then returns whatever the
			// connection-string lookup reported.
			return blnFunctionReturn;
		}

        
        
        ///****************************************************
		/// clsDALEYUNI.InsertRow
		///****************************************************
		/// <summary>
		/// Inserts the row into the ddatabase via stored procedure + Uses the PASSED sql connection so that transactions can be used
		/// </summary>
		/// <param name="vdrEYUNI"></param>
		/// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool InsertRow(
			dstEYUNI.tblEYUNIRow vdrEYUNI, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn
		)
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            clsDALEYUNIParameter objclsDALEYUNIParameter = new clsDALEYUNIParameter();
			
            try
			{                
                // No connection string is read here, and no connection is opened or closed. rcnn
                // must already be open, and the caller commits or rolls back rtrn.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spInsertEYUNI";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class                                
                objclsDALEYUNIParameter.SetParameter(
                    ref cmd,
                    vdrEYUNI,
                    clsEnum.enmSQLOperation.Insert
                    );

                cmd.Connection = rcnn;
                // SqlClient will not run a command on a connection that has a pending local
                // transaction unless the command's Transaction is that transaction. So rtrn must
                // belong to rcnn, and a null rtrn works only when rcnn has no open transaction.
                cmd.Transaction= rtrn;
                // If this throws, the method does not touch the transaction, and rolling it back
                // is up to the caller. The same unboxing rule applies: the procedure must return a
                // boxed int.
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
			// This path has no connection-string lookup, so the method returns true whenever
			// ExecuteScalar and the cast succeed.
			return blnFunctionReturn;
		}
		#endregion
		#region Methods:UPDATE
		///****************************************************
		/// clsDALEYUNI.UpdateRow
		///****************************************************
		/// <summary>
		/// </summary>
		/// <param name="vdrEYUNI"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool UpdateRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI
		)
        {
            bool blnFunctionReturn = true;
			string strFunctionName = "";
            string strConnectionString = "";            
            int intRowsAffected = 0;
            clsDALEYUNIParameter objclsDALEYUNIParameter = new clsDALEYUNIParameter();
            

            try
			{
                
                //Get the connection string
				clsConnection objconnection = new clsConnection();                
                // The lookup result is kept as the flag, so a failed lookup followed by a
                // successful update still returns false.
                blnFunctionReturn = objconnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spUpdateEYUNI";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class
                objclsDALEYUNIParameter.SetParameter(
                    ref cmd,
                    vdrEYUNI,
                    clsEnum.enmSQLOperation.Update
                    );

                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    // When the update affects zero rows, the method returns false rather than
                    // throwing. A -1 from a procedure with row counts turned off is not 0 and
                    // reads as success.
                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0) {
                        blnFunctionReturn=false;
                    }
                }
                finally
                {
                    // Closes the connection after ExecuteNonQuery returns or throws. Nothing is
                    // read from the command afterwards.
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
			// True only when the lookup succeeded and at least one row was reported as changed.
			return blnFunctionReturn;
		}



        
        ///****************************************************
		/// clsDALEYUNI.UpdateRow
		///****************************************************
		/// <summary>
		/// Updates the row into the ddatabase via stored procedure + Uses the PASSED sql connection so that transactions can be used
		/// </summary>
		/// <param name="vdrEYUNI"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
		/// <returns></returns>
		/// <remarks>
		/// </remarks>
		public bool UpdateRow(
            dstEYUNI.tblEYUNIRow vdrEYUNI, ref SqlConnection rcnn, ref SqlTransaction rtrn
        )
		{
			bool blnFunctionReturn = true;
			string strFunctionName = "";
            clsDALEYUNIParameter objclsDALEYUNIParameter = new clsDALEYUNIParameter();
			
            int intRowsAffected = 0;
            try
			{
                
                // Like the transactional insert, this builds the command for the caller's open
                // connection. It pairs with that overload, so an insert and an update can run
                // inside one transaction.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //The stored procedure name + set the commandtext to the stored procedure name
                strFunctionName = "spUpdateEYUNI";                
                cmd.CommandText = strFunctionName;

                //Procedure the sql statement + parameters via the DAL class
                objclsDALEYUNIParameter.SetParameter(
                    ref cmd,
                    vdrEYUNI,
                    clsEnum.enmSQLOperation.Update
                    );

                cmd.Connection = rcnn;
                // rtrn must be the transaction pending on rcnn, for the same reason as in the
                // transactional InsertRow.
                cmd.Transaction= rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                // The count is taken inside the caller's transaction. A false result reports that
                // no row changed but leaves the transaction open for the caller to commit or roll
                // back.
                if (intRowsAffected == 0) {
                    blnFunctionReturn=false;
                }
			}
			catch (SqlException)
			{
				blnFunctionReturn = false;
				// A bare throw rethrows the caught exception with its original stack trace intact.
				throw;
			}
			catch (Exception)
			{
				blnFunctionReturn = false;
				throw;
			}
			return blnFunctionReturn;
		}		
		#endregion		
	}
	#endregion
	#region clsDALEYUNIExtended
	///****************************************************
	/// clsDALEYUNIExtended
	///****************************************************
    public partial class clsDALEYUNI
    {
        #region Methods:Select
        #region Methods:By..
        #region Methods:FK     
        ///****************************************************
        /// clsDALEYUNI.SelectByFKEYU
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="vdtEYUNI"></param>
        /// <returns></returns>
        /// <remarks>
        /// Select rows based on their table foreign key into the data table object via the stored procedure
        ///****************************************************
        public bool SelectByFKEYU(
            int vintFK,
            ref dstEYUNI.tblEYUNIDataTable rdtEYUNI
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Filters on the EYU foreign key through @lngFK instead of @lngPK. The result can
                // hold many rows, and all of them are loaded into the caller's table.
                strFunctionName = "spSelectByFKForEYUNIByEYU";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    rdtEYUNI.Load(cmd.ExecuteReader());

                    // One or more rows in the table after loading give true. No match on an empty
                    // table gives false.
                    if (rdtEYUNI.Rows.Count == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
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
                // As in SelectRow, the rows that carry errors are read from the table before the
                // exception is rethrown.
                DataRow[] aRows = rdtEYUNI.GetErrors();
                blnFunctionReturn = false;
                throw e;
            }
            return blnFunctionReturn;
        }
        ///****************************************************
        /// clsDALEYUNI.SelectByFKLUNICode
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="vdtEYUNI"></param>
        /// <returns></returns>
        /// <remarks>
        /// Select rows based on their table foreign key into the data table object via the stored procedure
        ///****************************************************
        public bool SelectByFKLUNICode(
            int vintFK,
            ref dstEYUNI.tblEYUNIDataTable rdtEYUNI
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same flow as SelectByFKEYU with a different procedure. The single @lngFK
                // parameter again comes from vintFK, so the procedure decides which column it
                // filters on.
                strFunctionName = "spSelectByFKForEYUNIByLUNICode";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    rdtEYUNI.Load(cmd.ExecuteReader());

                    // Rows already in the caller's table count toward this check, so pass an empty
                    // table to learn whether this key matched anything.
                    if (rdtEYUNI.Rows.Count == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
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
                DataRow[] aRows = rdtEYUNI.GetErrors();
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
        /// clsDALEYUNI.DeleteByFKEYU
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        /// <remarks>
        /// Delete records based on their table foreign key via the stored procedure
        ///****************************************************
        public bool DeleteByFKEYU(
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every row linked to the key in one call. For example, three linked rows
                // give a count of 3 and return true, and only a count of 0 turns into false.
                strFunctionName = "spDeleteByFKForEYUNIByEYU";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
                    // Closes the connection on both the normal path and the exception path before
                    // the catch blocks rethrow.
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
        /// clsDALEYUNI.DeleteByFKLUNICode
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        /// <remarks>
        /// Delete records based on their table foreign key via the stored procedure
        ///****************************************************
        public bool DeleteByFKLUNICode(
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
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Uses the same @lngFK parameter as DeleteByFKEYU. Only the procedure name decides
                // which foreign key is matched.
                strFunctionName = "spDeleteByFKForEYUNIByLUNICode";
                cmd.CommandText = strFunctionName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                try
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // A key with no linked rows returns false, and a procedure with row counts
                    // turned off returns -1, which is read as success.
                    if (intRowsAffected == 0)
                    {
                        blnFunctionReturn = false;
                    }
                }
                finally
                {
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
            // Returns the lookup result unless no rows were affected. Errors always arrive as
            // exceptions.
            return blnFunctionReturn;
        }
        #endregion
        #endregion
        #endregion
    }
    #endregion
}
#endregion
