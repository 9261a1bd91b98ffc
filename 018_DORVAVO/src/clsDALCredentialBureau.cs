using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>clsDALCredentialBureau provides the database access layer (DALC) for tblCredentialBureau.</summary>
    public class clsDALCredentialBureau
    {
        /// <summary>This method selects a row using its primary key.</summary>
        /// <param name="vintPK">The primary key used to select a row.</param>
        /// <param name="rdtCredentialBureau">The data table</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstCredentialBureau.tblCredentialBureauDataTable rdtCredentialBureau)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            // The flag returned by GetConnectionString is overwritten by the row-count check
            // below, so a failed lookup is never reported through the return value; only an
            // exception from opening the connection shows it. A false return here means the
            // primary key matched no row, not that the call failed. Rows are appended to the table
            // passed in, so a table that already holds rows keeps them and the count check sees
            // them too.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spSelect1CredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the query
                    rdtCredentialBureau.Load(cmd.ExecuteReader());

                    //Check the row count
                    if (rdtCredentialBureau.Rows.Count == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'SelectRow' method

        /// <summary>This method selects all rows from tblCredentialBureau.</summary>
        /// <param name="rdtCredentialBureau">The data table</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SelectRows(ref Datasets.Standard.dstCredentialBureau.tblCredentialBureauDataTable rdtCredentialBureau)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            // Returns false when the table is empty after the load, so callers cannot tell an
            // empty tblCredentialBureau from a failure by the return value alone. Rows already in
            // the passed table are kept and counted, so a reused table that still has rows always
            // yields true. The connection is closed whether the load succeeds or throws.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spSelectAllCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the query
                    rdtCredentialBureau.Load(cmd.ExecuteReader());

                    //Check the row count
                    if (rdtCredentialBureau.Rows.Count == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'SelectRows' method

        /// <summary>This method deletes a row using its primary key.</summary>
        /// <param name="vintPK">The primary key used to delete a row.</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool DeleteRow(int vintPK)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            // A primary key that matches nothing makes ExecuteNonQuery return zero, and the method
            // then returns false without throwing. If the stored procedure runs with SET NOCOUNT
            // ON, ExecuteNonQuery returns minus one instead, which is not zero, so every call
            // would return true whether or not a row was removed.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spDelete1CredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    intRowsAffected = cmd.ExecuteNonQuery();

                    //Check the row count
                    if (intRowsAffected == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'DeleteRow' method

        /// <summary>This method deletes all rows from tblCredentialBureau.</summary>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool DeleteRows()
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            // Deletes every link row through one stored procedure call with no filter parameter.
            // Running it on an already empty table returns false rather than true, since zero rows
            // are affected. Callers that treat false as an error must allow for that case.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spDeleteAllCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    intRowsAffected = cmd.ExecuteNonQuery();

                    //Check the row count
                    if (intRowsAffected == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'DeleteRows' method

        /// <summary>This method inserts a row.</summary>
        /// <param name="vdrCredentialBureau">An ADO.NET data row containing data to insert.</param>
        /// <param name="rintPKRowJustInserted">An integer.</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool InsertRow(Datasets.Standard.dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau, ref int rintPKRowJustInserted)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Instantiate a new DAL parameter class
            clsDALCredentialBureauParameter objDALCredentialBureauParameter = new clsDALCredentialBureauParameter();

            // The new key is read from the first column of the first row the stored procedure
            // returns, so spInsertCredentialBureau must select the new identity value as an int. A
            // null or a different numeric type there makes the cast throw an exception instead of
            // returning false. The parameter class is created outside the try block, so any
            // failure in its constructor escapes without passing through the catch blocks below.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spInsertCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                objDALCredentialBureauParameter.SetParameter(ref cmd, vdrCredentialBureau, clsEnum.enmSQLOperation.Insert);

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'InsertRow' method

        /// <summary>This method inserts a row using the passed in connection and transaction.</summary>
        /// <param name="vdrCredentialBureau">An ADO.NET data row containing data to insert.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the newly inserted row.</param>
        /// <param name="rcnn">A SqlConection to the database.</param>
        /// <param name="rtrn">A SqlTransaction object which represents the transaction.</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool InsertRow(Datasets.Standard.dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Instantiate a new DAL parameter class
            clsDALCredentialBureauParameter objDALCredentialBureauParameter = new clsDALCredentialBureauParameter();

            // This overload neither opens nor closes the connection, and it does not commit or
            // roll back anything. The caller must pass an open connection together with the
            // transaction that was begun on it, or ExecuteScalar throws. The caller also keeps
            // ownership of both objects and must end the transaction itself.
            try
            {
                //Create a new instance of a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spInsertCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                objDALCredentialBureauParameter.SetParameter(ref cmd, vdrCredentialBureau, clsEnum.enmSQLOperation.Insert);

                //Set the command's connection
                cmd.Connection = rcnn;

                //Set the transaction on the command object
                cmd.Transaction = rtrn;

                //Execute the command
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'InsertRow' method

        /// <summary>This method updates a row.</summary>
        /// <param name="vdrCredentialBureau">An ADO.NET data row containing data to udpdate.</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool UpdateRow(Datasets.Standard.dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            //Instantiate a new DAL parameter class
            clsDALCredentialBureauParameter objDALCredentialBureauParameter = new clsDALCredentialBureauParameter();

            // Update adds @lngPK ahead of the column parameters, so the row must carry its primary
            // key value. A key that matches no row yields zero rows affected and a false return
            // rather than an exception. The connection string flag is overwritten by that same
            // check, so it never reaches the caller.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spUpdateCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                objDALCredentialBureauParameter.SetParameter(ref cmd, vdrCredentialBureau, clsEnum.enmSQLOperation.Update);

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    intRowsAffected = cmd.ExecuteNonQuery();

                    //Check the row count
                    if (intRowsAffected == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'UpdateRow' method

        /// <summary>This method updates a row using the passed in connection and transaction.</summary>
        /// <param name="vdrCredentialBureau">An ADO.NET data row containing data to udpdate.</param>
        /// <param name="rcnn">A SqlConection to the database.</param>
        /// <param name="rtrn">A SqlTransaction object which represents the transaction.</param>
        /// <returns>An bool indicating if the method succeeded or not.</returns>
        public bool UpdateRow(Datasets.Standard.dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            //Instantiate a new DAL parameter class
            clsDALCredentialBureauParameter objDALCredentialBureauParameter = new clsDALCredentialBureauParameter();

            // Runs on the caller's open connection and transaction and leaves both untouched
            // afterward. A false return means no row matched the key. The caller still has to
            // decide whether to commit or roll back, since this method does neither.
            try
            {
                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spUpdateCredentialBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                objDALCredentialBureauParameter.SetParameter(ref cmd, vdrCredentialBureau, clsEnum.enmSQLOperation.Update);

                //Set the command's connection
                cmd.Connection = rcnn;

                //Set the transaction on the command object
                cmd.Transaction = rtrn;

                //Execute the command
                intRowsAffected = cmd.ExecuteNonQuery();

                //Check the row count
                if (intRowsAffected == 0)
                {
                    //Set boolean value
                    blnSuccess = false;

                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'UpdateRow' method

        /// <summary>This method selects rows by FKAccount.</summary>
        /// <param name="vintFK">The foreign key used to select rows.</param>
        /// <param name="rdtCredentialBureau">The data table</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SelectByFKAccount(int vintFK, ref Datasets.Standard.dstCredentialBureau.tblCredentialBureauDataTable rdtCredentialBureau)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            // An account with no linked bureaus returns false, the same as any empty result.
            // Loaded rows are added to whatever rows the table already holds, so callers reusing a
            // table should clear it first.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spSelectByFKForCredentialBureauByAccount";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the query
                    rdtCredentialBureau.Load(cmd.ExecuteReader());

                    //Check the row count
                    if (rdtCredentialBureau.Rows.Count == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'SelectByFKAccount' method

        /// <summary>This method selects rows by FKBureau.</summary>
        /// <param name="vintFK">The foreign key used to select rows.</param>
        /// <param name="rdtCredentialBureau">The data table</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool SelectByFKBureau(int vintFK, ref Datasets.Standard.dstCredentialBureau.tblCredentialBureauDataTable rdtCredentialBureau)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            // A bureau with no linked credentials returns false, the same as any empty result.
            // Loaded rows are added to whatever rows the table already holds, so the row count
            // check also counts rows left from earlier loads.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spSelectByFKForCredentialBureauByBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the query
                    rdtCredentialBureau.Load(cmd.ExecuteReader());

                    //Check the row count
                    if (rdtCredentialBureau.Rows.Count == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'SelectByFKBureau' method

        /// <summary>This method deletes rows by FKAccount.</summary>
        /// <param name="vintFK">The foreign key used to delete rows.</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool DeleteByFKAccount(int vintFK)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            // Deleting by an account that has no links returns false rather than throwing, so
            // false does not mean the call failed.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spDeleteByFKForCredentialBureauByAccount";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    intRowsAffected = cmd.ExecuteNonQuery();

                    //Check the row count
                    if (intRowsAffected == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'DeleteByFKAccount' method

        /// <summary>This method deletes rows by FKBureau.</summary>
        /// <param name="vintFK">The foreign key used to delete rows.</param>
        /// <returns>A bool indicating if the method succeeded or not.</returns>
        public bool DeleteByFKBureau(int vintFK)
        {
            //Create a boolean variable and set it to true
            bool blnSuccess = true;

            //Create a variable to hold the sql statement
            string strSQL = "";

            //Create a variable to hold the connection string
            string strConnection = "";

            //Create a variable to hold the rows affected
            int intRowsAffected = 0;

            // Deleting by a bureau that has no links returns false rather than throwing, so false
            // does not mean the call failed.
            try
            {
                //Instantiate a connection
                clsConnection objConnection = new clsConnection();

                //Get a connection string
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                //Instantiate a connection
                SqlConnection cnn = new SqlConnection(strConnection);

                //Create a command
                SqlCommand cmd = new SqlCommand();

                //Set the command type
                cmd.CommandType = CommandType.StoredProcedure;

                //Create the sql statement
                strSQL = "spDeleteByFKForCredentialBureauByBureau";

                //Set the command text to the sql statement
                cmd.CommandText = strSQL;

                //Set the parameter
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set the command's connection
                cmd.Connection = cnn;

                //Open connection
                cnn.Open();

                try
                {
                    //Execute the command
                    intRowsAffected = cmd.ExecuteNonQuery();

                    //Check the row count
                    if (intRowsAffected == 0)
                    {
                        //Set boolean value
                        blnSuccess = false;

                    }

                }
                finally
                {
                    //Close the connection
                    cnn.Close();
                }

            }
            catch (SqlException sqlExc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (sqlExc);

            }
            catch (Exception exc)
            {
                //Set boolean value
                blnSuccess = false;

                //Rethrow exception
                throw (exc);

            }

            //Return
            return blnSuccess;

        }//eof 'DeleteByFKBureau' method

    }//eof Class

}//eof Namespace
