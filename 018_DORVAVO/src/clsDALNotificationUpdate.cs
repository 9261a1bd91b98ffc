using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for notification updates. It follows the same rules as the payment method class:
    /// one stored procedure per call, and false only for no rows found or affected.
    /// </summary>
    public class clsDALNotificationUpdate
    {
        /// <summary>
        /// Loads the notification update whose key is vintPK. Returns false when the table is empty
        /// afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            // Seeded from the connection-string lookup.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";

            // Connection, command and load all run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spSelect1NotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtNotificationUpdate.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtNotificationUpdate.Rows.Count == 0)
                {
                    // Load adds to existing rows, so a table passed in non-empty affects this
                    // result.
                    blnFoundFlag = false;
                }

                // Reached only when the load did not throw.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // The assignment is dropped by the rethrow.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This path does not read row errors. It only rethrows.
                blnFoundFlag = false;
                throw ex;
            }

            // True means the table holds at least one row.
            return blnFoundFlag;
        }


        /// <summary>
        /// Loads all notification updates. Returns false only when the table is empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            // Seeded from the connection-string lookup.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";
            
            // Every step here runs inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spSelectAllNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtNotificationUpdate.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtNotificationUpdate.Rows.Count == 0)
                {
                    // An empty result is reported as false, not thrown.
                    blnFoundFlag = false;
                }

                // Skipped when an exception is thrown.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnFoundFlag = false;
                throw ex;
            }
            
            // True means the table holds at least one row.
            return blnFoundFlag;
        }

        /// <summary>
        /// Deletes the notification update whose key is vintPK. Returns false when zero rows were
        /// affected.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            // Seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            // Open and execute both run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
                
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spDelete1NotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                // Assign connection object to command object
                cmd.Connection = cnn;
               
                // Open the connection
                cnn.Open();

                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // Only zero is failure. A suppressed count of -1 passes.
                if (intRowsAffected == 0)
                {
                    // An unknown key returns false rather than throwing.
                    blnSuccessFlag = false;
                }

                // Reached only on success.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // False means no row matched.
            return blnSuccessFlag;
        }


        /// <summary>
        /// Deletes all notification updates. Returns false when the table was already empty.
        /// </summary>
        public bool DeleteRows()
        {
           
           
            // Seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            // Every step here runs inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
               
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spDeleteAllNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
                                
                // Assign connection object to command object
                cmd.Connection = cnn;
               
                // Open the connection
                cnn.Open();

                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // Repeating the call on an empty table returns false.
                if (intRowsAffected == 0)
                {
                    // An empty table is not reported as an error.
                    blnSuccessFlag = false;
                }
                
                // Reached only on success.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }

            // True means rows were removed, or that row counts were suppressed.
            return blnSuccessFlag;
        }



        /// <summary>
        /// Inserts one notification update on its own connection and returns the new key through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted)
        {
            // Never set false on the success path.
            bool blnSuccessFlag = true;
            string strSQL = "";
            // Filled by the connection-string lookup.
            string strConn = "";
            // With Insert the helper omits the primary key.
            clsDALNotificationUpdateParameter objDALNotificationUpdateParameter = new clsDALNotificationUpdateParameter();
            // The parameter helper and the insert both run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spInsertNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
               
                // Assign dataset parameters
                // Set parameters from tblNotificationUpdate record/row
                objDALNotificationUpdateParameter.SetParameter(ref cmd, vdrNotificationUpdate, clsEnum.enmSQLOperation.Insert);
                
                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Execute the non-query command
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                // Closed only after the key has been read.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // On failure the ref key keeps the caller's value.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This also covers the unboxing failure when the procedure returns null or a
                // non-int key.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // The key is valid only when no exception occurred.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Inserts within the caller's transaction. rcnn must be open and rtrn must belong to it.
        /// Nothing is opened, committed or closed here.
        /// </summary>
        public bool InsertRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Stays true unless an exception occurs.
            bool blnSuccessFlag = true;
            string strSQL = "";
            // A fresh helper per call.
            clsDALNotificationUpdateParameter objDALNotificationUpdateParameter = new clsDALNotificationUpdateParameter();
            // Everything runs on the caller's connection.
            try
            {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();
                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spInsertNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
               
                // Assign dataset parameters
                // Set parameters from tblNotificationUpdate record/row
                objDALNotificationUpdateParameter.SetParameter(ref cmd, vdrNotificationUpdate, clsEnum.enmSQLOperation.Insert);
                
                // Assign connection object to command object
                cmd.Connection = rcnn;
                // SqlClient requires the pending transaction of rcnn to be assigned to the
                // command.
                cmd.Transaction = rtrn;

                // Execute the non-query command
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rolling back is the caller's job.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Includes cast failures on the returned key.
                blnSuccessFlag = false;
                throw ex;
            }
            // The connection and transaction remain open.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Updates one notification update by the key held in the row. Returns false when no row
        /// matched.
        /// </summary>
        public bool UpdateRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate)
        {
            // Seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            
            // With Update the helper adds @lngPK.
            clsDALNotificationUpdateParameter objDALNotificationUpdateParameter = new clsDALNotificationUpdateParameter();
            // Open and execute both run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spUpdateNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
             
                // Assign dataset parameters
                // Set parameters from tblNotificationUpdate record/row
                objDALNotificationUpdateParameter.SetParameter(ref cmd, vdrNotificationUpdate, clsEnum.enmSQLOperation.Update);
                
                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();
                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // Zero means the key was not found. -1 counts as success.
                if (intRowsAffected == 0)
                {
                    // A missing key is reported only through the return value.
                    blnSuccessFlag = false;
                }

                // Reached only on success.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // False only for zero affected rows, provided the connection-string lookup succeeded.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Updates within the caller's transaction. The caller owns rcnn and rtrn, and rcnn must be
        /// open.
        /// </summary>
        public bool UpdateRow(dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // There is no connection lookup, so only the row count can make this false.
            bool blnSuccessFlag = true;
            string strSQL = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            
            // A fresh helper per call.
            clsDALNotificationUpdateParameter objDALNotificationUpdateParameter = new clsDALNotificationUpdateParameter();
            // The command runs on the caller's connection.
            try
            {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spUpdateNotificationUpdate";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
                // Assign dataset parameters
                // Set parameters from tblNotificationUpdate record/row
                objDALNotificationUpdateParameter.SetParameter(ref cmd, vdrNotificationUpdate, clsEnum.enmSQLOperation.Update);
                
                // Assign connection object to command object
                cmd.Connection = rcnn;
                // The transaction must belong to rcnn.
                cmd.Transaction = rtrn;
                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // A zero count leaves the transaction untouched.
                if (intRowsAffected == 0)
                {
                    // The caller decides whether to roll back.
                    blnSuccessFlag = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }
            // The connection and transaction remain open.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Loads the notification updates linked to employee vintFK. Returns false when the table
        /// is empty afterwards.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            // Seeded from the connection-string lookup.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";

            // Every step here runs inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spSelectByFKForNotificationUpdateByEmployee";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtNotificationUpdate.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtNotificationUpdate.Rows.Count == 0)
                {
                    // An employee with no updates gives false, unless the table already held rows.
                    blnFoundFlag = false;
                }

                // Reached only on success.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnFoundFlag = false;
                throw ex;
            }

            // True means the table holds at least one row.
            return blnFoundFlag;
        }

        /// <summary>
        /// Deletes all notification updates linked to employee vintFK. Returns false when none were
        /// affected.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            // Seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            // Open and execute both run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
                
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                using (SqlConnection cnn = new SqlConnection(strConn))
                {

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spDeleteByFKForNotificationUpdateByEmployee";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                
                // Assign connection object to command object
                cmd.Connection = cnn;
               
                // Open the connection
                cnn.Open();

                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // An employee with no updates yields zero, so the method returns false.
                if (intRowsAffected == 0)
                {
                    // This is not reported as an error.
                    blnSuccessFlag = false;
                }

                // Reached only on success.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // True means rows were removed, or that row counts were suppressed.
            return blnSuccessFlag;
        }
    }
}
