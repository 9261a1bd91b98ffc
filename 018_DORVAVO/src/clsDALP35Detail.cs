using System;
//This component will be used for Insert, Update, Delete, Select Rows and Select 1 Row
using System.Data;
using System.Data.SqlClient;//Caters for the passing in Sql Server format

namespace DORVAVO
{
    /// <summary>
    /// Runs the P35Detail stored procedures. Each call without a connection argument opens and
    /// closes its own connection. The overloads that take a connection and transaction use the
    /// caller's.
    /// </summary>
    public class clsDALP35Detail
    {
        #region SelectRow
        /// <summary>
        /// Reads one row by key into rdtP35Detail. The result is false when the table ends up with
        /// no rows. Database and other errors are thrown, not returned as false.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnSuccess = true;//Will be returned as true or false       
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                //Get the connection string from class clsConnection
                clsConnection clsConnnectionObject = new clsConnection();
                // The result of GetConnectionString becomes the starting return value. A false
                // here is kept even when the select finds rows.
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1P35Detail";
                cmdSelect.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                cmdSelect.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                //"Connect" the command with the connection
                cmdSelect.Connection = conn;
                //Open
                conn.Open();
                // DataTable.Load adds to rows already in the table. The count check below
                // therefore covers those rows as well as the ones just read.
                rdtP35Detail.Load(cmdSelect.ExecuteReader());
                //Is there a match?
                if (rdtP35Detail.Rows.Count == 0)
                {
                    // No match is reported as false, not as an exception.
                    blnSuccess = false;
                }

                //Close connection
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region SelectRows
        /// <summary>
        /// Loads every P35Detail row into rdtP35Detail. An empty table gives false.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnSuccess = true;//Will be returned as true or false     
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                //Get connection string
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdSelect = new SqlCommand();
                //Stored procedure
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllP35Detail";
                cmdSelect.CommandText = strStoredProcedureName;

                //"Connect" the command with the connection
                cmdSelect.Connection = conn;
                //Open
                conn.Open();
                // Load adds to existing rows rather than replacing them, so clear the table first
                // if a fresh set is wanted.
                rdtP35Detail.Load(cmdSelect.ExecuteReader());
                //Any rows?
                if (rdtP35Detail.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                //Close
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region DeleteRow
        /// <summary>
        /// Deletes one row by key. The result is false when nothing was deleted, for example when
        /// the key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;//Will be returned as true or false
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get the connection string from class clsConnection
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdDelete = new SqlCommand();
                //Stored procedure
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1P35Detail";
                cmdDelete.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                cmdDelete.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                //"Connect" the command with the connection
                cmdDelete.Connection = conn;
                //Open
                conn.Open();
                // If the procedure uses SET NOCOUNT ON, ExecuteNonQuery returns -1. Since -1 is
                // not 0, the call would still report success.
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                //Close
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region DeleteRows
        /// <summary>
        /// Removes every P35Detail row through one procedure. An already empty table gives false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;//Will be returned as true or false
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get connection string
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdDelete = new SqlCommand();
                //Stored procedure
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllP35Detail";
                cmdDelete.CommandText = strStoredProcedureName;

                //"Connect" the command with the connection
                cmdDelete.Connection = conn;
                //Open
                conn.Open();
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                //Close
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region InsertRow
        /// <summary>
        /// Inserts one row on its own connection and returns the new key through
        /// rintPKRowJustInserted. The out value is only set when the insert succeeds.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            clsDALP35DetailParameter clsDALP35DetailParameterObject = new clsDALP35DetailParameter();

            try
            {
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {

                //Define the command object
                SqlCommand cmdInsert = new SqlCommand();
                //Stored procedure
                cmdInsert.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertP35Detail";
                cmdInsert.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                clsDALP35DetailParameterObject.SetParameter(ref cmdInsert, vdrP35Detail, clsEnum.enmSQLOperation.Insert);

                //"Connect" the command with the connection
                cmdInsert.Connection = conn;

                //Open
                conn.Open();
                // The procedure must return the new key as an int in the first column of the first
                // row. A null or a different type makes this cast throw.
                rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();//Get back the pk value of the row with the insert
                conn.Close();
                }

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        //Insert a row for a specific connection - used for transactions
        #region InsertRowTransaction
        public bool InsertRow
                    (DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailRow vdrP35Detail,
                    ref int rintPKRowJustInserted, 
                    ref SqlConnection rcnn, 
                    ref SqlTransaction rtrn)
        {
            // Transaction overload. The caller owns rcnn and rtrn, must open rcnn beforehand, and
            // commits or rolls back afterwards. This method never opens or closes rcnn.
            bool blnSuccess = true;

            string strStoredProcedureName = "";

            clsDALP35DetailParameter clsDALP35DetailParameterObject = new clsDALP35DetailParameter();

            try
            {
                //Define the command object
                SqlCommand cmdInsert = new SqlCommand();
                //Stored procedure
                cmdInsert.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertP35Detail";
                cmdInsert.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                clsDALP35DetailParameterObject.SetParameter(ref cmdInsert, vdrP35Detail, clsEnum.enmSQLOperation.Insert);

                //"Connect" the command with the connection
                cmdInsert.Connection = rcnn;
                // rtrn must belong to rcnn. SqlCommand rejects a command whose transaction does
                // not match its connection when that connection has a pending transaction.
                cmdInsert.Transaction = rtrn;

                //Insert
                rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();//Get back the pk value of the row with the insert

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region UpdateRow
        /// <summary>
        /// Updates the row whose key is in vdrP35Detail. The result is false when no row has that
        /// key.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailRow vdrP35Detail)
        {
           bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            clsDALP35DetailParameter clsDALP35DetailParameterObject = new clsDALP35DetailParameter();

            try
            {
                //Get data connection
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {

                //Define the command object
                SqlCommand cmdUpdate = new SqlCommand();
                //Stored procedure
                cmdUpdate.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateP35Detail";
                cmdUpdate.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                clsDALP35DetailParameterObject.SetParameter(ref cmdUpdate, vdrP35Detail, clsEnum.enmSQLOperation.Update);

                //"Connect" the command with the connection
                cmdUpdate.Connection = conn;

                //Update
                conn.Open();
                // Zero rows affected means the key was not found. The change is not retried.
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        //Update a row for a specific connection - used for transactions
        #region UpdateRowTransaction
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailRow vdrP35Detail, 
                ref SqlConnection rcnn, 
                ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            int intRowsAffected = 0;
            clsDALP35DetailParameter clsDALP35DetailParameterObject = new clsDALP35DetailParameter();

            try
            {
                //Define the command object
                SqlCommand cmdUpdate = new SqlCommand();
                //Stored procedure
                cmdUpdate.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateP35Detail";
                cmdUpdate.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                clsDALP35DetailParameterObject.SetParameter(ref cmdUpdate, vdrP35Detail, clsEnum.enmSQLOperation.Update);

                //"Connect" the command with the connection
                cmdUpdate.Connection = rcnn;
                cmdUpdate.Transaction = rtrn;

                //Update
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region SelectRowByFKCompany
        /// <summary>
        /// Loads all P35Detail rows for one company. The result is false when there are none.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnSuccess = true;//Will be returned as true or false       
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                //Get connection
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdSelect = new SqlCommand();
                //Stored procedure
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForP35DetailByCompany";
                cmdSelect.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                cmdSelect.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                //"Connect" the command with the connection
                cmdSelect.Connection = conn;
                //Open
                conn.Open();
                // The rows are added to whatever rdtP35Detail already holds.
                rdtP35Detail.Load(cmdSelect.ExecuteReader());

                //Any matches?
                if (rdtP35Detail.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                //Close
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
        #region DeleteByFKCompany
        /// <summary>
        /// Deletes all P35Detail rows for one company. The result is false when that company had
        /// none.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnSuccess = true;//Will be returned as true or false
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                //Get connection string
                clsConnection clsConnnectionObject = new clsConnection();
                blnSuccess = clsConnnectionObject.GetConnectionString(ref strConnection);

                //Open the connection
                using (SqlConnection conn = new SqlConnection(strConnection))
                {
                //Define the command object
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForP35DetailByCompany";
                cmdDelete.CommandText = strStoredProcedureName;

                //Pass the stored procedure parameters
                cmdDelete.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                //"Connect" the command with the connection
                cmdDelete.Connection = conn;
                //Open
                conn.Open();
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                //Close
                conn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion
    }
}
