using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard; 

namespace DORVAVO
{
    /// <summary>
    /// Data access for links between pension-scheme submissions and employees. Each method opens
    /// its own connection from clsConnection, except the InsertRow and UpdateRow overloads that
    /// take a caller's connection and transaction.
    /// </summary>
    public class clsDALNestSubmissionEmployeeLink
    {
        /// <summary>
        /// Loads the row with primary key vintPK into the caller's table. Returns false when no row
        /// comes back; SQL and other errors are rethrown rather than turned into false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            string strSQL = "";

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                // The result of GetConnectionString is overwritten by the row-count check below,
                // so a failed lookup only shows up when opening the connection throws.
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    // Without CommandType.StoredProcedure the name would be sent as plain SQL text and
                    // the parameter would not be bound.
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelect1NestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure and populate the datatable
                    rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());

                    //Check that we found a record
                    if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                // Setting the flag has no effect because the rethrow leaves the method before it
                // is returned.
                blnSuccess = false;
                // "throw ex" restarts the stack trace here, so callers see this method as the
                // origin of the error.
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Loads every link row into the caller's table. An empty table returns false, so false
        /// means "nothing found" as well as failure.
        /// </summary>
        public bool SelectRows(ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            string strSQL = "";

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectAllNestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure and populate the datatable
                    rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());

                    //Check that we found a record
                    if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the row with primary key vintPK. Returns false when the procedure reports zero
        /// rows affected, for example when the key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            String strSQL = "";
            // ExecuteNonQuery returns -1 if the procedure sets NOCOUNT ON, which passes the zero
            // check and reads as success.
            int intNoOfRows = 0;

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDelete1NestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure to delete the record
                    intNoOfRows = cmd.ExecuteNonQuery();

                    //Check that we deleted a record
                    if (intNoOfRows == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every link row. Calling it on an already empty table returns false even though
        /// nothing went wrong.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            String strSQL = "";
            int intNoOfRows = 0;

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteAllNestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure to delete the record
                    intNoOfRows = cmd.ExecuteNonQuery();

                    //Check that we deleted a record
                    if (intNoOfRows == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one row on a new connection and hands back its new primary key through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted)
        {


            bool blnSuccess = true;
            string strSQL = "";            
            // Only the Insert operation is passed, so the parameter builder leaves out @lngPK.
            clsDALNestSubmissionEmployeeLinkParameter clsDDNestSubmissionEmployeeLinkParameter = new clsDALNestSubmissionEmployeeLinkParameter();

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    // The procedure must select the new key as the first column of the first row; a
                    // null or non-int value makes the cast below throw.
                    strSQL = "spInsertNestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;

                    //Populate the procedure parameters
                    clsDDNestSubmissionEmployeeLinkParameter.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Insert);


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                
                    //Call stored procedure that inserts the row
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLE)
            {
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Same insert, but run on the caller's open connection inside the caller's transaction. It
        /// neither opens, closes, commits nor rolls back; the caller owns all of that.
        /// </summary>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {


            bool blnSuccess = true;
            string strSQL = "";
            clsDALNestSubmissionEmployeeLinkParameter clsDDNestSubmissionEmployeeLinkParameter = new clsDALNestSubmissionEmployeeLinkParameter();

            try
            {
                //Create new command for stored procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertNestSubmissionEmployeeLink";
                cmd.CommandText = strSQL;

                //Populate the procedure parameters
                clsDDNestSubmissionEmployeeLinkParameter.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Insert);


                //Add command to connection object
                cmd.Connection = rcnn;
                // The transaction must belong to rcnn. SqlClient rejects a command on a connection
                // with a pending transaction if this is not set.
                cmd.Transaction = rtrn;

                //Call stored procedure that inserts the row
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException sqlSQLE)
            {
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Updates the row whose primary key is taken from the data row. Returns false when zero
        /// rows were affected.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intNoOfRows = 0;
            // The Update operation makes the parameter builder add @lngPK from the row.
            clsDALNestSubmissionEmployeeLinkParameter clsDDNestSubmissionEmployeeLinkParameter = new clsDALNestSubmissionEmployeeLinkParameter();

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spUpdateNestSubmissionEmployeeLink";
                    cmd.CommandText = strSQL;

                    //Populate the procedure parameters
                    clsDDNestSubmissionEmployeeLinkParameter.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Update);

                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call stored procedure that updates the row
                    intNoOfRows = cmd.ExecuteNonQuery();

                    //Check that we updated a record
                    if (intNoOfRows == 0)
                    {
                        //We didn't update a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLE)
            {
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Update on the caller's connection and transaction. The caller decides whether a false
        /// result should lead to a rollback.
        /// </summary>
        public bool UpdateRow(
                    dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref
                    SqlConnection rcnn, ref 
                    SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intNoOfRows = 0;
            clsDALNestSubmissionEmployeeLinkParameter clsDDNestSubmissionEmployeeLinkParameter = new clsDALNestSubmissionEmployeeLinkParameter();

            try
            {
                //Create new command for stored procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateNestSubmissionEmployeeLink";
                cmd.CommandText = strSQL;

                //Populate the procedure parameters
                clsDDNestSubmissionEmployeeLinkParameter.SetParameter(ref cmd, vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation.Update);

                //Add command to connection object
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                
                // The row count is read before any commit, so a zero result can still be undone by
                // the caller's transaction.
                intNoOfRows = cmd.ExecuteNonQuery();

                //Check that we updated a record
                if (intNoOfRows == 0)
                {
                    //We didn't update a record - set failure flag
                    blnSuccess = false;
                }

            }
            catch (SqlException sqlSQLE)
            {
                blnSuccess = false;
                throw sqlSQLE;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }
       public bool SelectByFKNestTransaction(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            string strSQL = "";

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForNestSubmissionEmployeeLinkByNestTransaction";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure and populate the datatable
                    rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());

                    //Check that we found a record
                    if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }
        /// <summary>
        /// Loads all links for one employee key. Returns false when the employee is linked to no
        /// submission.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnSuccess = true;
            string strSQL = "";

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForNestSubmissionEmployeeLinkByEmployee";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure and populate the datatable
                    rdtNestSubmissionEmployeeLink.Load(cmd.ExecuteReader());

                    //Check that we found a record
                    if (rdtNestSubmissionEmployeeLink.Rows.Count == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Removes every link for one submission. Zero rows affected gives false, so deleting an
        /// unlinked submission reports failure.
        /// </summary>
        public bool DeleteByFKNestTransaction(int vintFK)
        {
            bool blnSuccess = true;
            String strSQL = "";
            int intNoOfRows = 0;

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForNestSubmissionEmployeeLinkByNestTransaction";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure to delete the record
                    intNoOfRows = cmd.ExecuteNonQuery();

                    //Check that we deleted a record
                    if (intNoOfRows == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }

        /// <summary>
        /// Removes every link for one employee. Returns false if the employee had no links.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            String strSQL = "";
            int intNoOfRows = 0;

            try
            {
                //Get the database connection string
                clsConnection vcls = new clsConnection();
                string strDBConnection = "";
                blnSuccess = vcls.GetConnectionString(ref strDBConnection);

                //Create new database connection object
                using (SqlConnection cnn = new SqlConnection(strDBConnection))
                {
                    //Create new command for stored procedure
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForNestSubmissionEmployeeLinkByEmployee";
                    cmd.CommandText = strSQL;

                    //Populate the Stored Procedure parameter
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                    //Add command to connection object
                    cmd.Connection = cnn;

                    //Open connection
                    cnn.Open();

                    //Call the stored procedure to delete the record
                    intNoOfRows = cmd.ExecuteNonQuery();

                    //Check that we deleted a record
                    if (intNoOfRows == 0)
                    {
                        //We didn't find a record - set failure flag
                        blnSuccess = false;
                    }

                    //Close connection
                    cnn.Close();
                }
            }
            catch (SqlException sqlSQLException)
            {
                blnSuccess = false;
                throw sqlSQLException;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            //Return flag to caller
            return blnSuccess;
        }



    }
}
