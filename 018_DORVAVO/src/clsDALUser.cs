using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Each method opens its own connection from clsConnection, except the UpdateRow and InsertRow
    /// overloads that take a connection and transaction. A false return means the call ran but
    /// found or changed no rows. Database and other errors are thrown, not turned into false.
    /// </summary>
    public class clsDALUser
    {
        #region Queries

        #region SelectRow Query

        /// <summary>
        /// Select row from tblUser table by primary key.
        /// </summary>
        /// <param name="vintPK">Primary key.</param>
        /// <param name="rdtUser">Reference to DataTable containing selected row.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectRow(int vintPK, ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The boolean starts true and is changed only to false below. True therefore means the
            // connection string was obtained and at least one row is in the table after loading.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result becomes the starting return value. If it is false,
                // the method can still query but will return false even when rows load.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // StoredProcedure makes CommandText a procedure name, and the value is sent as a
                // typed parameter rather than built into SQL text.
                hcmmSelect.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spSelect1User";
                // The procedure must declare @lngPK as an int-compatible parameter. A name
                // mismatch raises a SqlException at execution.
                hcmmSelect.CommandText = hstrSQL;

                //create parameters
                hcmmSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                   
                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // DataTable.Load merges into rows the caller's table already holds. A table
                    // passed in with rows gives true even when the key matches nothing, so pass an
                    // empty table to use this as a "found" test.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                // The flag is set before rethrowing, but the caller never sees it because the
                // exception leaves the method.
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // GetErrors returns rows that have a RowError set, such as constraint failures
                // raised while Load merges the reader into the typed table.
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // Reached only when no exception was thrown. Here false comes from an empty result or
            // from the connection string step.
            return hblnSuccess;
        }

        #endregion

        #region SelectRows Query

        /// <summary>
        /// Select all rows from tblUser table.
        /// </summary>
        /// <param name="rdtUser">Reference to DataTable containing selected row.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectRows(ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The same rule as SelectRow applies: true means the table holds at least one row
            // after loading.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // A false result here makes the method return false even if rows load
                // successfully.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // spSelectAllUser takes no parameters, so the command carries none.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                hstrSQL = "spSelectAllUser";

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;
                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // An empty tblUser gives false. Rows already in the passed table count toward
                    // the test, because Load adds to them.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // GetErrors collects rows flagged with errors during Load before the exception is
                // rethrown.
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // False means either no rows or a failed connection string lookup. Errors never reach
            // this line.
            return hblnSuccess;
        }

        #endregion

        #region DeleteRow Query

        /// <summary>
        /// Delete row from tblUser table by primary key.
        /// </summary>
        /// <param name="vintPK">Primary key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteRow(int vintPK)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The hintTemp value below is the affected-row count reported by the server.
            string hstrSQL = "";
            string hstrConnection = "";
            // ExecuteNonQuery reports -1 when the procedure runs with SET NOCOUNT ON. That is not
            // 0, so such a procedure always yields true here.
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // A false result here becomes the return value unless the delete step also sets
                // false.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // The procedure is expected to delete by primary key and report the rows it
                // removed.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDelete1User";
                // The procedure must accept @lngPK. A key that matches no row is not an error; it
                // shows up as a count of 0.
                hcmmDelete.CommandText = hstrSQL;

                //create parameters
                hcmmDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // Zero affected rows, such as an id already deleted or never present, returns
                    // false instead of throwing.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True means the connection string was obtained and the count was nonzero, or -1 under
            // NOCOUNT.
            return hblnSuccess;
        }

        #endregion

        #region DeleteRows Query

        /// <summary>
        /// Delete all rows from tblUser table.
        /// </summary>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteRows()
        {
            //initialise variables
            bool hblnSuccess = true;
            // DeleteRows follows the same count rule as DeleteRow, without any key filter.
            string hstrSQL = "";
            string hstrConnection = "";
            // The row count from ExecuteNonQuery, -1 if the procedure suppresses counts.
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // spDeleteAllUser takes no parameters and removes every user row it is written to
                // remove.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDeleteAllUser";
                // Other tables that reference tblUser can make this delete fail with a
                // SqlException, which is rethrown.
                hcmmDelete.CommandText = hstrSQL;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // Running against an already empty table returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // False does not mean the table still holds rows. It may simply have been empty.
            return hblnSuccess;
        }

        #endregion

        #region UpdateRow Query

        /// <summary>
        /// Update row in tblUser table by passing in the corresponding DataRow.
        /// </summary>
        /// <param name="vdrUser">DataRow containg row to be updated.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool UpdateRow(dstUser.tblUserRow vdrUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This overload manages its own connection. Use the overload with a connection and
            // transaction to group the update with other writes.
            string hstrSQL = "";
            string hstrConnection = "";
            int hintTemp = 0;
            // clsDALUserParameter maps the row's columns to the procedure parameters. The Update
            // operation selects the parameter set that includes the key.
            clsDALUserParameter dalUser = new clsDALUserParameter();

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for update statement
                SqlCommand hcmmUpdate = new SqlCommand();
                // spUpdateUser must match the parameters SetParameter adds for Update, in name and
                // type.
                hcmmUpdate.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spUpdateUser";
                // The row passed in supplies all values, so the update writes every mapped column,
                // not only changed ones.
                hcmmUpdate.CommandText = hstrSQL;

                //create parameters
                dalUser.SetParameter(ref hcmmUpdate, vdrUser, clsEnum.enmSQLOperation.Update);

                //set connection
                hcmmUpdate.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmUpdate.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually updated else failure
                if (hintTemp == 0)
                {
                    // Zero affected rows, typically a key that no longer exists, returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True is also returned for a -1 count from a procedure that suppresses counts.
            return hblnSuccess;
        }


        /// <summary>
        /// Update row in tblUser table using open connection and transaction.
        /// </summary>
        /// <param name="vdrUser">DataRow containg row to be updated.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool UpdateRow(dstUser.tblUserRow vdrUser, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The caller must pass an open connection and a transaction started on it. This method
            // neither opens, commits, rolls back nor closes them.
            string hstrSQL = "";
            // Row count from the update, used as in the single-connection overload.
            int hintTemp = 0;
            // The parameters come from the same mapping as the other UpdateRow overload, so both
            // send identical values for a row.
            clsDALUserParameter dalUser = new clsDALUserParameter();

            // Exceptions are rethrown with their original stack, and the transaction is left for
            // the caller to roll back.
            try
            {
                //create command object for update statement
                SqlCommand hcmmUpdate = new SqlCommand();
                // spUpdateUser is shared with the other overload, so a change to its signature
                // affects both.
                hcmmUpdate.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spUpdateUser";
                // The ref connection and transaction are only read here. Passing them by ref does
                // not change them.
                hcmmUpdate.CommandText = hstrSQL;

                //create parameters
                dalUser.SetParameter(ref hcmmUpdate, vdrUser, clsEnum.enmSQLOperation.Update);

                //set connection
                hcmmUpdate.Connection = rcnn;
                // SqlClient requires the command's Transaction to be set when the connection has a
                // pending local transaction. Otherwise ExecuteNonQuery throws
                // InvalidOperationException.
                hcmmUpdate.Transaction = rtrn;

                //execute command and set return value
                hintTemp = hcmmUpdate.ExecuteNonQuery();

                //test if any rows were actually updated else failure
                if (hintTemp == 0)
                {
                    // A zero count returns false, but the transaction stays open. Deciding to roll
                    // back is up to the caller.
                    hblnSuccess = false;
                }
            }
            catch (SqlException)
            {
                // Setting the flag has no visible effect because the exception leaves the method.
                hblnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                // The same applies to non-SQL exceptions, such as a missing transaction or a
                // closed connection.
                hblnSuccess = false;
                throw;
            }
            // True covers nonzero and -1 counts.
            return hblnSuccess;
        }

        #endregion

        #region InsertRow Query

        /// <summary>
        /// Insert new row in tblUser table by passing in the corresponding DataRow.
        /// </summary>
        /// <param name="vdrUser">DataRow containg row to be inserted.</param>
        /// <param name="rintPKRowJustInserted">Primary key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool InsertRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The insert returns the new key through rintPKRowJustInserted. That value is assigned
            // only when ExecuteScalar succeeds.
            string hstrSQL = "";
            string hstrConnection = "";
            // The Insert operation selects the parameter set without the key, since the server
            // generates it.
            clsDALUserParameter dalUser = new clsDALUserParameter();

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // A false result here makes the method return false even after a successful
                // insert.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for insert statement
                SqlCommand hcmmInsert = new SqlCommand();

                // spInsertUser must end by selecting the new key as its first column.
                hcmmInsert.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spInsertUser";
                // ExecuteScalar reads only the first column of the first row the procedure
                // returns.
                hcmmInsert.CommandText = hstrSQL;

                //create parameters
                dalUser.SetParameter(ref hcmmInsert, vdrUser, clsEnum.enmSQLOperation.Insert);
                
                //set connection
                hcmmInsert.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute scalar command get new primary key and return to caller
                try
                {
                    rintPKRowJustInserted = ((int)hcmmInsert.ExecuteScalar());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                // When an exception occurs, rintPKRowJustInserted keeps the value the caller
                // passed in.
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // False is returned only when the connection string step fails. A missing key throws
            // instead.
            return hblnSuccess;
        }

        /// <summary>
        /// Insert new row in tblUser table using open connection and transaction.
        /// </summary>
        /// <param name="vdrUser">DataRow containg row to be inserted.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool InsertRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The caller owns the open connection and the transaction, and must commit for the new
            // row to persist.
            string hstrSQL = "";
            // The parameter mapping is the same as in the other InsertRow overload.
            clsDALUserParameter dalUser = new clsDALUserParameter();

            try
            {
                //create command object for insert statement
                SqlCommand hcmmInsert = new SqlCommand();

                // The stored procedure and its returned key follow the same rules as the other
                // InsertRow.
                hcmmInsert.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spInsertUser";
                // A key returned inside an uncommitted transaction refers to a row that vanishes
                // if the caller rolls back.
                hcmmInsert.CommandText = hstrSQL;

                //create parameters
                dalUser.SetParameter(ref hcmmInsert, vdrUser, clsEnum.enmSQLOperation.Insert);
                
                //set connection
                hcmmInsert.Connection = rcnn;
                // The Transaction must be the one pending on rcnn, or SqlClient throws
                // InvalidOperationException.
                hcmmInsert.Transaction = rtrn;

                //execute scalar command get new primary key and return to caller
                rintPKRowJustInserted = ((int)hcmmInsert.ExecuteScalar());
            }
            catch (SqlException ex)
            {
                // On failure the output key is left unchanged, and the transaction is left for the
                // caller to handle.
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // Without an exception this overload always returns true.
            return hblnSuccess;
        }

        #endregion

        #region Query SelectByFKCompany

        /// <summary>
        /// Select rows from tblUser table by foreign key fkCompany.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectByFKCompany(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method returns users whose fkCompany equals vintFK, using the same return rule
            // as the other selects.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // The FK procedures all use the parameter name @lngFK.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                hstrSQL = "spSelectByFKForUserByCompany";

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //create parameters
                hcmmSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // No matching users gives false, unless the passed table already held rows.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // False means no rows, or a failed connection string lookup.
            return hblnSuccess;
        }
        
        #endregion
        #region Query SelectByFKEmployee

        /// <summary>
        /// Select rows from tblUser table by foreign key fkEmployee.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectByFKEmployee(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method filters on fkEmployee. The return rules match SelectByFKCompany.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // spSelectByFKForUserByEmployee must declare @lngFK.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                hstrSQL = "spSelectByFKForUserByEmployee";

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //create parameters
                hcmmSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // An employee with no user rows gives false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // Errors are thrown, never returned.
            return hblnSuccess;
        }
        
        #endregion
        #region Query SelectByFKCurrentSection

        /// <summary>
        /// Select rows from tblUser table by foreign key fkCurrentSection.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectByFKCurrentSection(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method filters on fkCurrentSection. The return rules match the other FK
            // selects.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // spSelectByFKForUserByCurrentSection must declare @lngFK.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                hstrSQL = "spSelectByFKForUserByCurrentSection";

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //create parameters
                hcmmSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // A section with no users gives false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // False means no rows, or a failed connection string lookup.
            return hblnSuccess;
        }
        
        #endregion
        #region Query SelectByFKRole

        /// <summary>
        /// Select rows from tblUser table by foreign key fkRole.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectByFKRole(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method filters on fkRole. The return rules match the other FK selects.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // spSelectByFKForUserByRole must declare @lngFK.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                hstrSQL = "spSelectByFKForUserByRole";

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //create parameters
                hcmmSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // A role with no users gives false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                DataRow[] hdrTemp;
                hdrTemp = rdtUser.GetErrors();
                hblnSuccess = false;
                throw ex;
            }
            // False means no rows, or a failed connection string lookup.
            return hblnSuccess;
        }
        
        #endregion

        #region DeleteByFKCompany Query

        /// <summary>
        /// Delete rows from tblUser table by foreign key fkCompany.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteByFKCompany(int vintFK)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method removes every user with the given fkCompany. The count rule is the same
            // as DeleteRow.
            string hstrSQL = "";
            string hstrConnection = "";
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // Referencing rows in other tables can make this delete raise a SqlException.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDeleteByFKForUserByCompany";
                hcmmDelete.CommandText = hstrSQL;

                //create parameters
                hcmmDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // A company with no users returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True covers one or more deleted rows, or -1 under NOCOUNT.
            return hblnSuccess;
        }

        #endregion
        #region DeleteByFKEmployee Query

        /// <summary>
        /// Delete rows from tblUser table by foreign key fkEmployee.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteByFKEmployee(int vintFK)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method removes users by fkEmployee, with the same count rule.
            string hstrSQL = "";
            string hstrConnection = "";
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // spDeleteByFKForUserByEmployee must declare @lngFK.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDeleteByFKForUserByEmployee";
                hcmmDelete.CommandText = hstrSQL;

                //create parameters
                hcmmDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // No matching rows returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True covers nonzero and -1 counts.
            return hblnSuccess;
        }

        #endregion
        #region DeleteByFKCurrentSection Query

        /// <summary>
        /// Delete rows from tblUser table by foreign key fkCurrentSection.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteByFKCurrentSection(int vintFK)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method removes users by fkCurrentSection, with the same count rule.
            string hstrSQL = "";
            string hstrConnection = "";
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // spDeleteByFKForUserByCurrentSection must declare @lngFK.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDeleteByFKForUserByCurrentSection";
                hcmmDelete.CommandText = hstrSQL;

                //create parameters
                hcmmDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // No matching rows returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True covers nonzero and -1 counts.
            return hblnSuccess;
        }

        #endregion
        #region DeleteByFKRole Query

        /// <summary>
        /// Delete rows from tblUser table by foreign key fkRole.
        /// </summary>
        /// <param name="vintFK">Foreign key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool DeleteByFKRole(int vintFK)
        {
            //initialise variables
            bool hblnSuccess = true;
            // This method removes users by fkRole, with the same count rule.
            string hstrSQL = "";
            string hstrConnection = "";
            int hintTemp = 0;

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for delete statement
                SqlCommand hcmmDelete = new SqlCommand();
                // spDeleteByFKForUserByRole must declare @lngFK.
                hcmmDelete.CommandType = CommandType.StoredProcedure;

                //create query
                hstrSQL = "spDeleteByFKForUserByRole";
                hcmmDelete.CommandText = hstrSQL;

                //create parameters
                hcmmDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //set connection
                hcmmDelete.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //execute command and set return value
                try
                {
                    hintTemp = hcmmDelete.ExecuteNonQuery();
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //test if any rows were actually deleted else failure
                if (hintTemp == 0)
                {
                    // No matching rows returns false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // True covers nonzero and -1 counts.
            return hblnSuccess;
        }

        #endregion

        #endregion Queries


        #region Key fields queries

        /// <summary>
        /// Select key fields for display in combo boxes from UserKeyFields view
        /// </summary>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <param name="enmOrder">Enum indicating order of rows in result set.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectRowsForKeyFields(ref dstxUserKeyFields.vwUserKeyFieldsDataTable rdtUser, clsEnum.enmUserKeyFieldsOrder enmOrder)
        {
            //initialise variables
            bool hblnSuccess = true;
            // The procedure name is chosen by the order enum. An enum value not listed below
            // leaves it empty.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // The square brackets are T-SQL identifier quoting and are accepted as part of a
                // procedure name.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                switch (enmOrder)
                {
                    // Each order value maps to a separate procedure, so a new order needs both an
                    // enum member and a case here.
                    case clsEnum.enmUserKeyFieldsOrder.PrimaryKey:
                        hstrSQL = "[spxSelectUserKeyFieldsOrderByPK]";
                        break;
                    case clsEnum.enmUserKeyFieldsOrder.UserName:
                        hstrSQL = "[spxSelectUserKeyFieldsOrderByUser]";
                        break;
                    case clsEnum.enmUserKeyFieldsOrder.DisplayName:
                        hstrSQL = "[spxSelectUserKeyFieldsOrderByDisplayName]";
                        break;
                }

                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // No users in the view gives false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // False means no rows, or a failed connection string lookup.
            return hblnSuccess;
        }
        #endregion

        #region Who is at Work query

        /// <summary>
        /// Select key fields for display in combo boxes from UserKeyFields view, filtered by team
        /// </summary>
        /// <param name="rdtUser">Reference to DataTable containing selected row(s).</param>
        /// <param name="enmOrder">Enum indicating order of rows in result set.</param>
        /// <param name="intFKTeam">Team key.</param>
        /// <returns>true if successfull, false if not</returns>
        public bool SelectByWFKTeamForUserKeyFields(ref dstxUserKeyFields.vwUserKeyFieldsDataTable rdtUser, clsEnum.enmUserKeyFieldsOrder enmOrder, int intFKTeam)
        {
            //initialise variables
            bool hblnSuccess = true;
            // As in SelectRowsForKeyFields, an unlisted order value leaves the procedure name
            // empty.
            string hstrSQL = "";
            string hstrConnection = "";

            try
            {
                //connection
                clsConnection hobjConnection = new clsConnection();
                // The connection string result seeds the return value.
                hblnSuccess = hobjConnection.GetConnectionString(ref hstrConnection);
                SqlConnection hcnnConnection = new SqlConnection(hstrConnection);

                //create command object for select statement
                SqlCommand hcmmSelect = new SqlCommand();
                // The team procedures mirror the unfiltered ones, with the @lngWFKTeam parameter
                // added.
                hcmmSelect.CommandType = CommandType.StoredProcedure;
                //create query
                switch (enmOrder)
                {
                    // Each case must name the team-filtered procedure, not the unfiltered one, or
                    // @lngWFKTeam would be an unexpected parameter.
                    case clsEnum.enmUserKeyFieldsOrder.PrimaryKey:
                        hstrSQL = "[spxSelectByWFKTeamForUserKeyFieldsOrderByPK]";
                        break;
                    case clsEnum.enmUserKeyFieldsOrder.UserName:
                        hstrSQL = "[spxSelectByWFKTeamForUserKeyFieldsOrderByUser]";
                        break;
                    case clsEnum.enmUserKeyFieldsOrder.DisplayName:
                        hstrSQL = "[spxSelectByWFKTeamForUserKeyFieldsOrderByDisplayName]";
                        break;
                }

                //create param
                hcmmSelect.Parameters.Add("@lngWFKTeam", SqlDbType.Int).Value = intFKTeam;


                //put query in command object
                hcmmSelect.CommandText = hstrSQL;

                //set connection
                hcmmSelect.Connection = hcnnConnection;

                //open connection
                hcnnConnection.Open();

                //load record
                try
                {
                    rdtUser.Load(hcmmSelect.ExecuteReader());
                }
                finally
                {
                    hcnnConnection.Close();
                }

                //handle possible row not found
                if (rdtUser.Rows.Count == 0)
                {
                    // A team with no users gives false.
                    hblnSuccess = false;
                }

                //close connection
                hcnnConnection.Close();
            }
            catch (SqlException ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                hblnSuccess = false;
                throw ex;
            }
            // False means no rows, or a failed connection string lookup.
            return hblnSuccess;
        }
        #endregion
    }
}
