using System;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Data;
using System.Security;
using System.Security.Cryptography;

namespace DORVAVO
{
    /// <summary>
    /// This class calls all the SELECT,INSERT,UPDATE, DELETE Procedures for PortalTransaction
    /// </summary>
    public class clsDALPortalTransaction
    {
        /// <summary>
        /// This procedure Selects PortalTransaction
        /// </summary>
        /// <param name="vintPK">integer</param>
        /// <param name="rdtPortalTransaction">PortalTransaction Datatable reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRow(int vintPK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction) // pass in your stuff here
        {
            // Starts true and is set false when the connection string lookup reports false, or
            // when the query returns no rows.
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                // The lookup's result is stored, but the connection is opened whatever it returns,
                // so a failed lookup shows up as an exception from Open rather than as false.
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelect1PortalTransaction";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                //hard code the primary key
                cmdDB.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                // The command is not disposed; the connection is released by the using block
                // on both the success and the exception path.
                cnnDB.Open();
                //Load the DataTable
                rdtPortalTransaction.Load(cmdDB.ExecuteReader());
                // An empty result returns false without throwing, so a caller cannot tell a
                // missing key from an empty table by the return value alone.
                if (rdtPortalTransaction.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                // Rethrowing the caught variable restarts the stack trace at this line.
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                DataRow[] rowsInError;
                // The rows in error are fetched but never used before the rethrow.
                rowsInError = rdtPortalTransaction.GetErrors();
                blnRtn = false;
                throw e;
            }

            // Only reached when nothing threw, so the caller sees false only for an empty result
            // or a failed connection string lookup; every other failure arrives as an exception.
            return blnRtn;

        }
          /// <summary>
        /// This procedure Selects PortalTransaction collection
        /// </summary>
        /// <param name="rdtPortalTransaction">A DataTable reference passed in by the UI/NEII</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRows(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction) // pass in your stuff here
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelectAllPortalTransaction";
                cmdDB.CommandText = strSpName;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalTransaction.Load(cmdDB.ExecuteReader());
                // Load appends to any rows already in the table, so a table passed in with rows is
                // never empty here and this check cannot return false.
                if (rdtPortalTransaction.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                DataRow[] rowsInError;
                rowsInError = rdtPortalTransaction.GetErrors();
                blnRtn = false;
                throw e;
            }

            return blnRtn;

        }
        #region Delete Procedures
         /// <summary>
         /// deletes a single row of data from the table PortalTransaction
         /// </summary>
         /// <param name="vintPK">integer</param>
         /// <returns>True or False</returns>
         /// <methodical>Complete</methodical>
        public Boolean DeleteRow(int vintPK)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            // The count comes from ExecuteNonQuery, which reports -1 when the procedure sets
            // NOCOUNT ON, and -1 still passes this zero check as success.
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDelete1PortalTransaction";
                cmdDB.CommandText = strSpName;
                cmdDB.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // Zero rows affected means no row had this key; that is reported as false, not
                // thrown.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        /// <summary>
        /// This Procedure Deletes all PortalTransaction
        /// </summary>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public bool DeleteRows()
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            // Can be -1 if the procedure turns off row counts, so this method can report success
            // without a real count.
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDeleteAllPortalTransaction";
                cmdDB.CommandText = strSpName;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // Deleting from an already empty table returns false, because zero rows were
                // affected.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion

        #region Insert Procedures
        /// <summary>
        /// inserts a single new record into the table PortalTransaction
        /// </summary>
        /// <param name="vdrPortalTransaction">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rintPKRowJustInserted">Integer reference for PK of the record recently added</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            // Builds the procedure parameters from the typed row; Insert mode is passed so it can
            // pick the insert parameter set.
            clsDALPortalTransactionParameter clsDALParameterObj = new clsDALPortalTransactionParameter();
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spInsertPortalTransaction";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsDALParameterObj.SetParameter(ref cmdDB, vdrPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Insert);
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //run the scalar, return value is the PK of the inserted Record
                rintPKRowJustInserted = (int)cmdDB.ExecuteScalar();
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// inserts a single new record into the table PortalTransaction
        /// </summary>
        /// <param name="vdrPortalTransaction">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rintPKRowJustInserted">Integer reference for PK of the record recently added</param>
        /// <param name="rcnn">SQLConnection reference passed in from UI/BUS Layer</param>
        /// <param name="rtrn">Transaction reference passed in from UI/BUS layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload runs inside the caller's open connection and transaction and never
            // opens, closes or commits them; the caller owns both.
            Boolean blnRtn = true;
            string strSpName = "";
            clsDALPortalTransactionParameter clsDALParameterObj = new clsDALPortalTransactionParameter();
            try
            {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spInsertPortalTransaction";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsDALParameterObj.SetParameter(ref cmdDB, vdrPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Insert);
                // The caller's connection must already be open, because ExecuteScalar is called
                // without Open.
                cmdDB.Connection = rcnn;
                // SqlCommand refuses to run on a connection with a pending transaction unless this
                // is set to that same transaction.
                cmdDB.Transaction = rtrn;
                //run the scalar, return value is the PK of the inserted Record
                rintPKRowJustInserted = (int)cmdDB.ExecuteScalar();
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion

        #region Update Procedures
        /// <summary>
        /// updates a single row of data for the table PortalTransaction
        /// </summary>
        /// <param name="vdrPortalTransaction">Typed DataRow reference passed in by the UI layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            int rowsAffected = 0;
            // Update mode lets the parameter builder include the key for the row being changed.
            clsDALPortalTransactionParameter clsUpdateParameterObj = new clsDALPortalTransactionParameter();
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify our stored procedure name
                strSpName = "spUpdatePortalTransaction";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsUpdateParameterObj.SetParameter(ref cmdDB, vdrPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmdDB.Connection = cnnDB;
                //fill the table
                cnnDB.Open();
                // A stale or missing key gives zero rows affected and a false return rather than
                // an exception.
                rowsAffected = cmdDB.ExecuteNonQuery();
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        /// <summary>
        /// updates a single row of data for the table PortalTransaction
        /// </summary>
        /// <param name="vdrPortalTransaction">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rcnn">SQLConnection reference passed in from UI/BUS Layer</param>
        /// <param name="rtrn">Transaction reference passed in from UI/BUS layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            // Shares the caller's connection and transaction; nothing here commits, so the update
            // is not final until the caller commits.
            int rowsAffected = 0;
            clsDALPortalTransactionParameter clsUpdateParameterObj = new clsDALPortalTransactionParameter();
            try
            {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify our stored procedure name
                strSpName = "spUpdatePortalTransaction";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsUpdateParameterObj.SetParameter(ref cmdDB, vdrPortalTransaction, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmdDB.Connection = rcnn;
                cmdDB.Transaction = rtrn;
                //fill the table
                rowsAffected = cmdDB.ExecuteNonQuery();
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                // A bare throw keeps the original stack trace, unlike the overloads that rethrow
                // the caught variable.
                throw;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }
        #endregion
        #region SelectByFKUser
        /// <summary>
        /// This Procedure Selects a row(s) from PortalTransaction by FKUser which bring back all PortalTransaction set for a user.   
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPortalTransaction">PortalTransaction Table Reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectByFKUser(int vintFK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelectByFKForPortalTransactionByUser";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                cmdDB.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalTransaction.Load(cmdDB.ExecuteReader());
                // A user with no transactions returns false, the same as a failed lookup, and the
                // table is left empty.
                if (rdtPortalTransaction.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                DataRow[] rowsInError;
                rowsInError = rdtPortalTransaction.GetErrors();
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion



        #region Delete Procedures
        /// <summary>
        /// deletes row(s) of data from the table PortalTransaction by FKUser which bring back all PortalTransaction Rows for a specific user.   
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean DeleteByFKUser(int vintFK)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDeleteByFKForPortalTransactionByUser";
                cmdDB.CommandText = strSpName;
                // One call can remove many rows; any count above zero is reported as true.
                cmdDB.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // A user who had no transactions returns false, so false here need not mean an
                // error.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion
        #region SelectMaxRow
        /// <summary>
        /// This Procedure Selects a single row for the table PortalTransaction based on the return of the max PK   
        /// </summary>
        /// <param name="rdtPortalTransaction">PortalTransaction Table Reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectMaxRow(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction) // pass in your stuff here
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                // The name is written with square brackets, which SQL Server accepts as a quoted
                // identifier for a procedure name.
                strSpName = "[spxSelect1PortalTransactionForMaxPK]";
                cmdDB.CommandText = strSpName;

                // Create no parameters
                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPortalTransaction.Load(cmdDB.ExecuteReader());
                // Returns false only when the table holds no rows at all, which is the expected
                // result for an empty source table.
                if (rdtPortalTransaction.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
        #endregion
    }
}
