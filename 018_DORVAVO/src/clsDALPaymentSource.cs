using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for payment-source records. Every method runs one stored procedure and reports
    /// through its bool result whether anything was returned or affected. Connection-string
    /// overloads open their own connection per call. Overloads taking a connection and transaction
    /// use the caller's.
    /// </summary>
    public class clsDALPaymentSource
    {
        #region "clsDALPaymentSource - SelectNoneRecordByFKCompany()"
        /// <summary>
        /// SelectNoneRecordByFKCompany - Fills dstPaymentSource Dataset with selected records.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectNoneRecordByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Starts true so that a successful call with rows reports true. It is set false only
            // by an empty table or an unusable connection string.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                // A false from GetConnectionString survives to the return value unless the
                // zero-row check below also sets false. A non-empty result therefore does not
                // guarantee true.
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                // Stored procedure mode means the parameter names below must match the procedure's
                // declared parameters exactly, or SQL Server rejects the call.
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spxSelectPaymentSourceNoneByFKCompany";
                // Selects by company key passed as @lngFK. Rows are appended to rdtPaymentSource,
                // so clear the table first if only this company's rows are wanted.
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());
                // Rows.Count counts every row in the caller's table after Load, not just the rows
                // from this query. A table that already holds rows therefore gives true even when
                // the procedure returns none. Load also merges rows that share a primary key with
                // rows already present.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method failed to provide the return value.
                    blnRtn = false;
                }

                // close connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "clsDALPaymentSource - PaymentSourceByDescriptionAndCompany()"
        /// <summary>
        /// PaymentSourceByDescriptionAndCompany - Fills dstPaymentSource Dataset with selected records.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool PaymentSourceByDescriptionAndCompany(string vstrDescription, int vlngFKCompany,  ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Same true-unless-empty rule as the other select methods, counted over the caller's
            // whole table.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spxSelectPaymentSourceByDescriptionAndCompany";
                // Matches by description and company. The description goes as NText, so the
                // procedure parameter must accept ntext. A null string is not sent as DBNull by
                // this code.
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@strPaymentSource", SqlDbType.NText).Value = vstrDescription;
                // Company key as a 32-bit int, the same width as the other company lookups here
                // except the WFK ones, which use bigint.
                cmm.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());
                // False here means no rows in the table, which callers can read as no payment
                // source with that description for the company.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method failed to provide the return value.
                    blnRtn = false;
                }

                // close connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "clsDALPaymentSource - SelectPaymentSourceForNESTByCompany()"
        /// <summary>
        /// SelectPaymentSourceForNESTByCompany - Fills dstPaymentSource Dataset with selected records.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectPaymentSourceForNESTByCompany(int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spxSelectPaymentSourcesForNESTByCompany";
                // Company key is sent as @lngFK even though the argument is named for the company.
                // The procedure's parameter name is what must match.
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vlngFKCompany;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());
                // An empty result gives false, not an exception, so callers must check the return
                // value to detect a company with no payment sources for this purpose.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method failed to provide the return value.
                    blnRtn = false;
                }

                // close connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "clsDALPaymentSource - SelectPaymentSourceByEmployee()"
        /// <summary>
        /// SelectPaymentSourceByEmployee - Fills dstPaymentSource Dataset with selected records.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectPaymentSourceByEmployee(int vlngFKEmployee, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spxSelectPaymentSourceByEmployee";
                // Employee key is sent as a 32-bit int named @lngFKEmployee.
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());
                // Same counting rule: rows already in rdtPaymentSource make this true regardless
                // of what the procedure returned.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method failed to provide the return value.
                    blnRtn = false;
                }

                // close connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectRow - int vintPK"
        /// <summary>
        /// SelectRow - Fills dstPaymentSource Dataset with a selected record by PK.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectRow(int vintPK,
                                 ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Lookup by primary key, so at most one row is expected from the procedure. The
            // caller's table may still hold more.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";


            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelect1PaymentSource";
                // A missing key is not an error. It yields false with the table left as it was.
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // False means the table is empty after the load. It does not prove the key was
                // absent if the table started non-empty.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // No records were returned from method.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectRows"
        /// <summary>
        /// SelectRows - Fills dstPaymentSource Dataset with records.
        /// </summary>
        /// <returns>bool - false = 0 records selected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectRows(ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelectAllPaymentSource";
                // No parameters, so every payment-source row the procedure returns is loaded in
                // one read into memory.
                cmm.CommandText = strSQLCmd;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // False only when both the table and the result are empty.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // No records were returned from method.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "DeleteRow - int vintPK"
        /// <summary>
        /// DeleteRow - Delete selected record.
        /// </summary>
        /// <returns>bool - false = 0 records deleted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to delete the DB records.
        /// </exception>
        public bool DeleteRow(int vintPK)
        {
            // Deletes by primary key. False means the procedure reported zero rows affected, for
            // example an unknown key, and no exception is raised for that.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intResult = 0;

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spDelete1PaymentSource";
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Delete records
                intResult = cmm.ExecuteNonQuery();
                // With SET NOCOUNT ON in the procedure, ExecuteNonQuery returns -1, so this check
                // sees non-zero and reports true whether or not a row was removed.
                if (intResult == 0)
                {
                    // No records were deleted by stored procedure.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "DeleteRows() - No args, Delete all PaymentSource records"
        /// <summary>
        /// DeleteRows() - Delete all records.
        /// </summary>
        /// <returns>bool - false = 0 records deleted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection 
        /// string or unable to delete the DB records.
        /// </exception>
        public bool DeleteRows()
        {
            // Removes every payment-source row the procedure deletes, with no key and no caller
            // transaction, so the deletion commits on its own.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intResult = 0;

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spDeleteAllPaymentSource";
                cmm.CommandText = strSQLCmd;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Delete records
                intResult = cmm.ExecuteNonQuery();
                // False on an already-empty table, since zero rows are affected. The same -1
                // caveat for SET NOCOUNT ON applies.
                if (intResult == 0)
                {
                    // No records were deleted by stored procedure.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "InsertRow - Row"

        /// <summary>
        /// InsertRow - Insert a row.
        /// </summary>
        /// <remarks>
        /// Returns the PK value of the inserted row in rintPKRowJustInserted.
        /// </remarks>
        /// <returns>bool - false = 0 records inserted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to Insert DB records because of invalid dataset 
        /// row values passed in the Insert parameter. 
        /// </exception>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,  
                                        ref int rintPKRowJustInserted)
        {
            // Standalone insert: runs in its own connection and commits independently of any
            // caller transaction.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";

            //Create instance of DAL parameter class
            clsDALPaymentSourceParameter clsParam = new clsDALPaymentSourceParameter();

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                // The result of GetConnectionString is what this method returns, because nothing
                // after it reassigns blnRtn on success. A false here still lets the insert run if
                // the string is usable.
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spInsertPaymentSource";
                cmm.CommandText = strSQLCmd;

                //Create the Type Parameters
                clsParam.SetParameter(ref cmm, vdrPaymentSource, clsEnum.enmSQLOperation.Insert);

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                // Insert record and return PK value
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        /// <summary>
        /// InsertRow - Insert a row.
        /// </summary>
        /// <remarks>
        /// Returns the PK value of the inserted row in rintPKRowJustInserted.
        /// </remarks>
        /// <returns>bool - false = 0 records inserted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when the Sql Server
        /// command fails on the passed connection.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to Insert DB records because of invalid dataset 
        /// row values passed in the Insert parameter. 
        /// </exception>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, 
            ref int rintPKRowJustInserted, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The connection and transaction belong to the caller. This method neither opens,
            // commits, rolls back nor closes them. The connection must already be open, and rtrn
            // must be the transaction pending on rcnn, or SqlCommand refuses to execute.
            bool blnRtn = true;
            string strSQLCmd = "";
            
            //Create instance of DAL parameter class
            clsDALPaymentSourceParameter clsParam = new clsDALPaymentSourceParameter();

            try
            {
                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spInsertPaymentSource";
                cmm.CommandText = strSQLCmd;

                //Create the Type Parameters
                clsParam.SetParameter(ref cmm, vdrPaymentSource, clsEnum.enmSQLOperation.Insert);

                //Set Sql Command connection
                cmm.Connection = rcnn;

                //Set transaction
                cmm.Transaction = rtrn; 

                // Insert record and return PK value
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();

            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            // Always true when no exception occurs, because no row count is checked on this path.
            return blnRtn;
        }
        #endregion

        #region "UpdateRow - Row"
        /// <summary>
        /// UpdateRow - Update a row.
        /// </summary> 
        /// <returns>bool - false = 0 records updated</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to Update DB records because of invalid dataset 
        /// row values passed in the Update parameter. 
        /// </exception>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource)
        {
            // Standalone update committed on its own connection. False means the procedure
            // reported no rows changed.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intResult = 0;

            //Create instance of DAL parameter class
            clsDALPaymentSourceParameter clsParam = new clsDALPaymentSourceParameter();

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spUpdatePaymentSource";
                cmm.CommandText = strSQLCmd;

                // Create the Type Parameters
                clsParam.SetParameter(ref cmm, vdrPaymentSource, clsEnum.enmSQLOperation.Update);
                
                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Update records
                intResult = cmm.ExecuteNonQuery();
                // Zero usually means no row matched the key. It is returned as false, not thrown.
                if (intResult == 0)
                {
                    // No records were updated by stored procedure.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        /// <summary>
        /// UpdateRow - Update a row.
        /// </summary>
        /// <returns>bool - false = 0 records updated</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when the Sql Server
        /// command fails on the passed connection.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to Update DB records because of invalid dataset 
        /// row values passed in the Update parameter. 
        /// </exception>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same ownership rule as the transactional insert: rcnn must be open and rtrn must be
            // its pending transaction, and both stay open for the caller to commit or roll back.
            bool blnRtn = true;
            string strSQLCmd = "";
            int intResult = 0;

            //Create instance of DAL parameter class
            clsDALPaymentSourceParameter clsParam = new clsDALPaymentSourceParameter();

            try
            {
                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spUpdatePaymentSource";
                cmm.CommandText = strSQLCmd;

                // Create the Type Parameters
                clsParam.SetParameter(ref cmm, vdrPaymentSource, clsEnum.enmSQLOperation.Update);

                //Set Sql Command connection
                cmm.Connection = rcnn;

                //Set transaction
                cmm.Transaction = rtrn;

                //Update records
                intResult = cmm.ExecuteNonQuery();
                // A zero count, usually no row matching the key, gives false without an exception,
                // so the caller decides whether to roll back. With SET NOCOUNT ON in the
                // procedure, ExecuteNonQuery returns -1 and this reports true.
                if (intResult == 0)
                {
                    // No records were updated by stored procedure.
                    blnRtn = false;
                }

            }
            catch (System.Data.SqlClient.SqlException )
            {
                blnRtn = false;
                // A bare throw keeps the original stack trace for the caller's rollback handling.
                throw;
            }
            catch (System.Exception )
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectByFKCompany()"
        /// <summary>
        /// SelectByFKCompany() - Fills dstPaymentSource Dataset with a selected record by FKCompany.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectByFKCompany(int vintFK,
                                         ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Loads rows for a company by its int key through the FK-by-company procedure. Rows
            // are appended to the caller's table.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";


            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelectByFKForPaymentSourceByCompany";
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // False only when the caller's table ends up empty.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // No records were returned from method.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectByWFKCompany()"
        /// <summary>
        /// SelectByWFKCompany() - Fills dstPaymentSource Dataset with a selected record by WFKCompany.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectByWFKCompany(long vlngWFK,
                                         ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Same lookup as by company key but with the WFK value, which is a 64-bit value sent
            // as bigint.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";


            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelectByWFKForPaymentSourceByCompany";
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // Counting covers the whole caller table, as in the other selects.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // No records were returned from method.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "DeleteByFKCompany()"
        /// <summary>
        /// DeleteByFKCompany() - Delete selected record.
        /// </summary>
        /// <returns>bool - false = 0 records deleted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to delete the DB records.
        /// </exception>
        public bool DeleteByFKCompany(int vintFK)
        {
            // Deletes every payment source the procedure matches for the company key, in its own
            // committed call.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intResult = 0;

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spDeleteByFKForPaymentSourceByCompany";
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Delete records
                intResult = cmm.ExecuteNonQuery();
                // Zero means the company had no payment sources to delete. It is reported as
                // false, not as an error.
                if (intResult == 0)
                {
                    // No records were deleted by stored procedure.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectByWPKPortalPaymentSource"
        /// <summary>
        /// SelectByWPKPortalPaymentSource - Fills dstPaymentSource Dataset with a selected record by WPK.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectByWPKPortalPaymentSource(int vlngWPK,
                                                 ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Lookup by WPK sent as a 32-bit int, unlike the WFK methods, which use bigint.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";


            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelectByWPKForPaymentSourceByPortalPaymentSource";
                cmm.CommandText = strSQLCmd;

                // Add stored procedure foreign key Type parameters
                cmm.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // False when no rows are present after the load. The table is left unchanged when
                // the procedure returns nothing.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method suceeded but failed to provide the return value.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "DeleteByWFKCompany()"
        /// <summary>
        /// DeleteByWFKCompany() - Delete selected record.
        /// </summary>
        /// <returns>bool - false = 0 records deleted</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to delete the DB records.
        /// </exception>
        public bool DeleteByWFKCompany(long vlngWFK)
        {
            // Deletes by the 64-bit WFK value. The parameter must stay bigint to carry the full
            // long range.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intResult = 0;

            try
            {
                //Use clsConnection to retrieve the connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spDeleteByWFKForPaymentSourceByCompany";
                cmm.CommandText = strSQLCmd;

                //Add stored procedure Type parameters
                cmm.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Delete records
                intResult = cmm.ExecuteNonQuery();
                // Zero affected rows gives false. A -1 from SET NOCOUNT ON would give true.
                if (intResult == 0)
                {
                    // No records were deleted by stored procedure.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

        #region "SelectByWPKPaymentSource"
        /// <summary>
        /// SelectByWPKPaymentSource - Fills dstPaymentSource Dataset with a selected record by WPK.
        /// </summary>
        /// <returns>bool - false = 0 records affected</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">This method returns error when unable to open the Sql Connection
        /// using the passed connecton string.
        /// </exception>
        /// <exception cref="System.Exception">This method returns error when unable to retrieve the connection
        /// string or unable to load the records into the table.
        /// </exception>
        public bool SelectByWPKPaymentSource(int vlngWPK,
                                                 ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Same shape as the portal lookup, but calls the payment-source WPK procedure with a
            // 32-bit int key.
            bool blnRtn = true;
            string strSQLCmd = "";
            string strConnection = "";


            try
            {
                //Use clsConnection to retrieve the passed connectionstring into variable strConnection
                clsConnection clsConnection = new clsConnection();
                blnRtn = clsConnection.GetConnectionString(ref strConnection);

                //Prepare connection
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);

                //Prepare command
                System.Data.SqlClient.SqlCommand cmm = new System.Data.SqlClient.SqlCommand();
                cmm.CommandType = System.Data.CommandType.StoredProcedure;

                //SQL Server stored proc name
                strSQLCmd = "spSelectByWPKForPaymentSourceByPaymentSource";
                cmm.CommandText = strSQLCmd;

                // Add stored procedure foreign key Type parameters
                cmm.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK;

                //Set Sql Command connection
                cmm.Connection = cnn;

                //Open Sql server connection
                cnn.Open();

                //Load the resulting Sql Server stored SELECT procedure records into the table.
                rdtPaymentSource.Load(cmm.ExecuteReader());

                // The return value reflects the caller's whole table after the load, not only the
                // rows found by this key.
                if (rdtPaymentSource.Rows.Count == 0)
                {
                    // Method suceeded but failed to provide the return value.
                    blnRtn = false;
                }

                //Close the Sql Server connection
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException ExceptionSql)
            {
                blnRtn = false;
                throw ExceptionSql;
            }
            catch (System.Exception Exception)
            {
                System.Data.DataRow[] rdtErrorRows;

                rdtErrorRows = rdtPaymentSource.GetErrors();
                blnRtn = false;
                throw Exception;
            }

            return blnRtn;
        }
        #endregion

    }
}
