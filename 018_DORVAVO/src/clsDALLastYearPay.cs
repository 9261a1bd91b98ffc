using System;
using System.Linq;
using System.Data;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;


namespace DORVAVO
{
    /// <summary>
    /// Data access for the LastYearPay table. Every method calls a stored procedure by name and
    /// passes only typed parameters. The methods without connection arguments open and close their
    /// own connection. The overloads that take a connection and transaction run on the caller's
    /// connection and leave it open.
    /// </summary>
    public class clsDALLastYearPay
    {

        #region Select Statements


        /// <summary>
        /// Function to SELECT 1 (one) row from the 'LastYearPay' table based on the primary key.  The results of the SELECT is placed into a datatable object.
        /// </summary>
        /// <param name="vintPK">The key of the row to be returned</param>
        /// <param name="rdtLastYearPay">Datatable object to be returned</param>
        /// <returns>Boolean indicating True if data returned, False if no data found</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SelectRow(Int32 vintPK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                // The connection string is written into strConnection through the ref argument.
                // The Boolean result overwrites blnRetValue, but the row count check below sets
                // the final value.
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1LastYearPay";
                cmd.CommandText = strProcName;
                // The procedure takes the key as @lngPK with type Int. The name and type must
                // match the procedure's declaration, or SQL Server rejects the call.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load merges into any rows the caller's table already holds. With a key
                // defined, matching rows are updated and the rest are appended.
                rdtLastYearPay.Load(cmd.ExecuteReader());
                // The count covers the whole table, not just this call. If the caller passes a
                // table that already holds rows, this returns true even when the procedure found
                // nothing.
                if (rdtLastYearPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                // Close is only reached when everything before it succeeds; otherwise the using
                // block disposes the connection.
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // The errors array is collected before the rethrow. Nothing in this method reads
                // it.
                DataRow[] drowErrors = rdtLastYearPay.GetErrors();
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;


        }


        /// <summary>
        /// Function to SELECT all the data from the 'LastYearPay' table.  The results of the SELECT is placed into a datatable object.
        /// </summary>
        /// <param name="rdtLastYearPay">Datatable object to be returned</param>
        /// <returns>Boolean indicating True if data returned, False if no data found</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SelectRows(ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // No parameters are added, so the procedure must accept none. Every row it returns
                // is loaded into the caller's table.
                strProcName = "spSelectAllLastYearPay";
                cmd.CommandText = strProcName;
                cmd.Connection = cnn;
                cnn.Open();
                rdtLastYearPay.Load(cmd.ExecuteReader());
                // False only means the table is empty after the load. A table that held rows
                // before the call counts as a success.
                if (rdtLastYearPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] drowErrors = rdtLastYearPay.GetErrors();
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;


        }

        #endregion
        #region Delete Statements

        /// <summary>
        /// Function to DELETE 1 (one) row from the 'LastYearPay' table based on the primary key.
        /// </summary>
        /// <param name="vintPK">The key of the row to be deleted</param>
        /// <returns>Boolean indicating True if deletion was successful, False if no deletion occurred</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean DeleteRow(Int32 vintPK)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            Int32 intNoOfRows = 0;
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1LastYearPay";
                cmd.CommandText = strProcName;
                // The key travels as a 32-bit Int, so keys outside the Int32 range cannot be sent
                // from here.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the rows affected. If the procedure uses SET NOCOUNT ON,
                // it returns -1, which this check reads as success.
                intNoOfRows = cmd.ExecuteNonQuery();
                // Only an exact count of zero gives false. A missing key and a NOCOUNT result of
                // -1 are treated differently.
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;

        }


        /// <summary>
        /// Function to DELETE all rows of data from the 'LastYearPay' table.
        /// </summary>
        /// <returns>Boolean indicating True if deletion was successful, False if no deletion occurred</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean DeleteRows()
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            Int32 intNoOfRows = 0;
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Every row in the table is removed, with no key or filter.
                strProcName = "spDeleteAllLastYearPay";
                cmd.CommandText = strProcName;
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRows = cmd.ExecuteNonQuery();
                // An already empty table gives false here, even though nothing failed.
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;
        }

        #endregion
        #region Insert Statements


        /// <summary>
        /// Function to INSERT 1 (one) row from to 'LastYearPay' table.  To return back information from the insert, the insert statement publish to the parameters declared in spInsertLastYearPayParameter stored procedure.
        /// </summary>
        /// <param name="vdrLastYearPay">Datarow object containing matching columns and data types to insert into the table</param>
        /// <param name="rintPKRowJustInserted">Returns back key value of the Primary Key, Matching Columns or Unique Column Set with the IDENTITY set to 'TRUE'</param>
        /// <returns>Boolean indicating True if insertion was successful, False if no insertion occurred. If FALSE, the error details are returned back into the ByRef datarow object</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted)
        {
            //
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            // The parameter builder adds every column parameter. For Insert, it leaves out @lngPK,
            // so the procedure assigns the key itself.
            clsDALLastYearPayParameter objDALLastYearPayParameter = new clsDALLastYearPayParameter();
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spInsertLastYearPay";
                cmd.CommandText = strProcName;
                //Fill command parameters
                objDALLastYearPayParameter.SetParameter(ref cmd, vdrLastYearPay, clsEnum.enmSQLOperation.Insert);
                //
                cmd.Connection = cnn;
                cnn.Open();
                // The procedure must return the new key as an int in the first column of the first
                // row. If no row comes back, ExecuteScalar returns null and the unboxing cast
                // throws. A decimal result, as from SCOPE_IDENTITY without a cast, also throws
                // here.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                //
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // 
            return blnRetValue;


        }


        /// <summary>
        /// Function to INSERT 1 (one) row from to 'LastYearPay' table but uses pass-in connection and transaction strings.  To return back information from the insert, the insert statement publish to the parameters declared in spInsertLastYearPayParameter stored procedure.
        /// </summary>
        /// <param name="vdrLastYearPay">Datarow object containing matching columns and data types to insert into the table</param>
        /// <param name="rintPKRowJustInserted">Returns back key value of the Primary Key, Matching Columns or Unique Column Set with the IDENTITY set to 'TRUE'</param>
        /// <param name="rcnn">Queued SqlConnection string passed by reference. Used to override the default connection string.</param>
        /// <param name="rtrn">Queued SqlTransaction string passed by reference. Used to override the default connection string.</param>
        /// <returns>Boolean indicating True if insertion was successful, False if no insertion occurred. If FALSE, the error details are returned back into the ByRef datarow object</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //
            Boolean blnRetValue = true;
            String strProcName = "";
            // This overload gets no connection string of its own. The caller supplies the
            // connection and transaction and keeps ownership of both.
            clsDALLastYearPayParameter objDALLastYearPayParameter = new clsDALLastYearPayParameter();
            //
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spInsertLastYearPay";
                cmd.CommandText = strProcName;
                //Fill command parameters
                objDALLastYearPayParameter.SetParameter(ref cmd, vdrLastYearPay, clsEnum.enmSQLOperation.Insert);
                //
                cmd.Connection = rcnn;
                // The command must join the caller's transaction. SqlCommand refuses to run on a
                // connection with a pending local transaction unless Transaction is set to it.
                cmd.Transaction = rtrn;
                //
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // 
            return blnRetValue;


        }
        #endregion Insert statements
        #region Update Statements

        /// <summary>
        /// Function to UPDATE 1 (one) row from to 'LastYearPay' table.  To return back information from the update, the update statement publish to the parameters declared in spUpdateLastYearPayParameter stored procedure.
        /// </summary>
        /// <param name="vdrLastYearPay">Datarow object containing matching columns and data types to update data to the table</param>
        /// <returns>Boolean indicating True if update was successful, False if no update occurred. If FALSE, the error details are returned back into the ByRef datarow object</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay)
        {
            //
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            Int32 intNoOfRows = 0;
            // For Update, the builder adds @lngPK from the row's key column ahead of the other
            // parameters.
            clsDALLastYearPayParameter objDALLastYearPayParameter = new clsDALLastYearPayParameter();
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spUpdateLastYearPay";
                cmd.CommandText = strProcName;
                //Fill command parameters
                objDALLastYearPayParameter.SetParameter(ref cmd, vdrLastYearPay, clsEnum.enmSQLOperation.Update);
                //
                cmd.Connection = cnn;
                cnn.Open();
                // The row count decides the result. A key that matches no row gives false rather
                // than an exception.
                intNoOfRows = cmd.ExecuteNonQuery();
                // A procedure that suppresses row counts returns -1, which counts as success here.
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            // 
            return blnRetValue;
        }

        /// <summary>
        /// Function to UPDATE 1 (one) row from to 'LastYearPay' table but uses pass-in connection and transaction strings.  To return back information from the update, the update statement publish to the parameters declared in spUpdateLastYearPayParameter stored procedure.
        /// </summary>
        /// <param name="vdrLastYearPay">Datarow object containing matching columns and data types to update data to the table</param>
        /// <param name="rcnn">Queued SqlConnection string passed by reference. Used to override the default connection string.</param>
        /// <param name="rtrn">Queued SqlTransaction string passed by reference. Used to override the default connection string.</param>
        /// <returns>Boolean indicating True if update was successful, False if no update occurred. If FALSE, the error details are returned back into the ByRef datarow object</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //
            Boolean blnRetValue = true;
            String strProcName = "";
            Int32 intNoOfRows = 0;
            // This overload shares the caller's transaction. An update that matched no row still
            // returns false, and the caller decides whether to roll back.
            clsDALLastYearPayParameter objDALLastYearPayParameter = new clsDALLastYearPayParameter();
            //
            try
            {
                //
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spUpdateLastYearPay";
                cmd.CommandText = strProcName;
                //Fill command parameters
                objDALLastYearPayParameter.SetParameter(ref cmd, vdrLastYearPay, clsEnum.enmSQLOperation.Update);
                //
                cmd.Connection = rcnn;
                // rcnn must be open and rtrn must belong to it. Neither is opened, closed or
                // completed here.
                cmd.Transaction = rtrn;
                intNoOfRows = cmd.ExecuteNonQuery();
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException)
            {
                blnRetValue = false;
                // The bare throw passes the original exception on with its stack trace intact.
                throw;
            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }
            // 
            return blnRetValue;


        }
        #endregion Update Statements
        #region FK Statements


        /// <summary>
        /// Function to SELECT many rows given the foreign key 'fkemployee' from the 'LastYearPay' table.  The results of the SELECT is placed into a datatable object.
        /// </summary>
        /// <param name="vintFK">The foreign key value to be used to match the data to be returned</param>
        /// <param name="rdtLastYearPay">Datatable object to be returned</param>
        /// <returns>Boolean indicating True if data returned, False if no data found</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SelectByFKEmployee(Int32 vintFK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForLastYearPayByEmployee";
                cmd.CommandText = strProcName;
                // The procedure filters on the employee key. Every matching row is added to the
                // caller's table, so the result can hold many rows.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows from earlier calls stay in the table unless the caller clears it first.
                rdtLastYearPay.Load(cmd.ExecuteReader());
                if (rdtLastYearPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] drowErrors = rdtLastYearPay.GetErrors();
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;
        }


        /// <summary>
        /// Function to SELECT many rows given the foreign key 'fklupayfrequency' from the 'LastYearPay' table.  The results of the SELECT is placed into a datatable object.
        /// </summary>
        /// <param name="vintFK">The foreign key value to be used to match the data to be returned</param>
        /// <param name="rdtLastYearPay">Datatable object to be returned</param>
        /// <returns>Boolean indicating True if data returned, False if no data found</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SelectByFKLUPayFrequency(Int32 vintFK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForLastYearPayByLUPayFrequency";
                cmd.CommandText = strProcName;
                // The pay frequency key goes in under the same @lngFK name. Only the procedure
                // name tells this filter apart from the employee one.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtLastYearPay.Load(cmd.ExecuteReader());
                if (rdtLastYearPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] drowErrors = rdtLastYearPay.GetErrors();
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;
        }

        #endregion FK Statements
        #region Enum Statements

        /// <summary>
        /// Function to SELECT many rows given the enum value 'enmStatutoryAbsenceInFinalPeriod' from the 'LastYearPay' table.  The results of the SELECT is placed into a datatable object.
        /// </summary>
        /// <param name="venm">Enum value to be used to match the data to be returned</param>
        /// <param name="rdtLastYearPay">Datatable object to be returned</param>
        /// <returns>Boolean indicating True if data returned, False if no data found</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean SelectByEnumStatutoryAbsenceInFinalPeriod(int venm, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            // The filter value is a plain int, so the caller must pass the numeric value of the
            // enum member.
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByEnumForLastYearPayByStatutoryAbsenceInFinalPeriod";
                cmd.CommandText = strProcName;
                // The parameter is named @lngenm. It must match the procedure's declared name
                // exactly.
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtLastYearPay.Load(cmd.ExecuteReader());
                if (rdtLastYearPay.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] drowErrors = rdtLastYearPay.GetErrors();
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;

        }
        #endregion Enum statements
        #region Other Statements

        /// <summary>
        /// Function to DELETE all rows of data from the 'LastYearPay' table based on the foreign key 'fkemployee'.
        /// </summary>
        /// <param name="vintFK">The foreign key value to be used to match the rows to be deleted</param>
        /// <returns>Boolean indicating True if deletion was successful, False if no deletion occurred</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean DeleteByFKEmployee(int vintFK)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            Int32 intNoOfRows = 0;
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spDeleteByFKForLastYearPayByEmployee";
                cmd.CommandText = strProcName;
                // All rows for the employee are deleted in one call. An employee with no rows
                // gives false, not an error.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count here can be more than one, because every matching row is removed.
                intNoOfRows = cmd.ExecuteNonQuery();
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;

        }


        /// <summary>
        /// Function to DELETE all rows of data from the 'LastYearPay' table based on the foreign key 'fklupayfrequency'.
        /// </summary>
        /// <param name="vintFK">The foreign key value to be used to match the rows to be deleted</param>
        /// <returns>Boolean indicating True if deletion was successful, False if no deletion occurred</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">Thrown when an error has occurred connecting to the System database</exception>
        /// <exception cref="System.Exception">Catches any other type of unexpected exceptions</exception>
        public Boolean DeleteByFKLUPayFrequency(int vintFK)
        {
            Boolean blnRetValue = true;
            String strProcName = "";
            String strConnection = "";
            Int32 intNoOfRows = 0;
            //
            try
            {
                //
                clsConnection objConnection = new clsConnection();
                blnRetValue = objConnection.GetConnectionString(ref strConnection);
                //
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                //
                strProcName = "spDeleteByFKForLastYearPayByLUPayFrequency";
                cmd.CommandText = strProcName;
                // All rows with this pay frequency are removed, across every employee.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRows = cmd.ExecuteNonQuery();
                if (intNoOfRows == 0)
                {
                    blnRetValue = false;
                }
                cnn.Close();
                }
                //
            }
            catch (SqlException ex)
            {
                blnRetValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            //
            return blnRetValue;

        }
        #endregion
    }
}
