using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for payment methods. Each method runs one stored procedure. Failures come back
    /// as exceptions, and a false return means only that no rows were found or affected.
    /// </summary>
    public class clsDALPaymentMethod
    {
        /// <summary>
        /// Loads the payment method whose key is vintPK into rdtPaymentMethod. Returns false when
        /// the table holds no rows after the load.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // The flag starts true and is next set from the connection-string lookup, so that
            // result also feeds the value returned.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spSelect1PaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtPaymentMethod.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtPaymentMethod.Rows.Count == 0)
                {
                    // Load adds to whatever rows the table already held, so the count reflects
                    // those rows too. A table passed in non-empty can report true even when the
                    // procedure returned nothing.
                    blnFoundFlag = false;
                }

                }
                finally
                {
                    // This runs on the success path and when an exception occurs.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Setting the flag here has no effect on the caller, because the rethrow leaves
                // the method before the return.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This path catches everything other than SqlException, including failures raised
                // by Load, such as a constraint clash while filling the typed table.
                DataRow[] rdrErrors;
                rdrErrors = rdtPaymentMethod.GetErrors();
                blnFoundFlag = false;
                // The exception is rethrown, so callers see an exception and never a false return
                // for this case.
                throw ex;
            }

            // True means at least one row is in the table, and every failure has already surfaced
            // as an exception.
            return blnFoundFlag;
        }


        /// <summary>
        /// Loads every payment method into rdtPaymentMethod. Returns false only when the table is
        /// empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";
            
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spSelectAllPaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtPaymentMethod.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtPaymentMethod.Rows.Count == 0)
                {
                    // An empty result here is reported as false, not as an error. Rows already in
                    // the table before the call also count.
                    blnFoundFlag = false;
                }

                }
                finally
                {
                    // This is reached whether or not an exception occurred.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // The flag is overwritten, but the rethrow means the value never reaches the
                // caller.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                DataRow[] rdrErrors;
                rdrErrors = rdtPaymentMethod.GetErrors();
                blnFoundFlag = false;
                throw ex;
            }
            
            // True means the table is non-empty after the load.
            return blnFoundFlag;
        }

        /// <summary>
        /// Deletes the payment method whose key is vintPK on a connection of its own. Returns false
        /// when the procedure reports zero affected rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            // The starting value comes from the connection-string lookup and is overwritten only
            // when zero rows are affected.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 unless ExecuteNonQuery returns a value.
            int intRowsAffected = 0;
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
                
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spDelete1PaymentMethod";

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
                // Only exactly zero counts as failure. A procedure that suppresses row counts
                // makes ExecuteNonQuery return -1, and that result is treated as success.
                if (intRowsAffected == 0)
                {
                    blnSuccessFlag = false;
                }

                }
                finally
                {
                    // This also runs when the command throws.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Database errors propagate unchanged in type to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessFlag = false;
                throw ex;
            }

           
            // False means nothing matched the key. An unknown key is therefore not an error.
            return blnSuccessFlag;
        }


        /// <summary>
        /// Runs the delete-all procedure. Returns false when zero rows were affected, which
        /// includes a table that was already empty.
        /// </summary>
        public bool DeleteRows()
        {
           
           
            // This is the same flag pattern as the single-row delete.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
               
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spDeleteAllPaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
                                
                // Assign connection object to command object
                cmd.Connection = cnn;
               
                // Open the connection
                cnn.Open();

                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // An empty table yields zero affected rows, so repeating the call returns false
                // rather than throwing.
                if (intRowsAffected == 0)
                {
                    blnSuccessFlag = false;
                }
                
                }
                finally
                {
                    // Reached whether or not the delete threw.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // A referencing row that blocks the delete arrives here as a SqlException and is
                // rethrown.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessFlag = false;
                throw ex;
            }

            // True means at least one row was removed, or that row counts were suppressed.
            return blnSuccessFlag;
        }



        /// <summary>
        /// Inserts one payment method on a connection of its own and returns the new key through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref int rintPKRowJustInserted)
        {
            // The insert path never sets this flag to false, so a completed insert returns the
            // connection-string lookup result.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // The helper adds the row's columns as parameters. With Insert it leaves out the
            // primary key.
            clsDALPaymentMethodParameter objDALPaymentMethodParameter = new clsDALPaymentMethodParameter();
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);
                try
                {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spInsertPaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
               
                // Assign dataset parameters
                // Set parameters from tblPaymentMethod record/row
                objDALPaymentMethodParameter.SetParameter(ref cmd, vdrPaymentMethod, clsEnum.enmSQLOperation.Insert);
                
                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Execute the non-query command
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                }
                finally
                {
                    // The connection is closed after the new key has been read or the insert fails.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // When the insert throws, rintPKRowJustInserted keeps whatever value the caller
                // passed in.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This also catches the cast failure when the procedure returns no value or a
                // non-int key. ExecuteScalar gives null or a boxed decimal in those cases, and
                // unboxing to int throws.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // The new key is valid only when the method returns without an exception.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Inserts within the caller's transaction. rcnn must already be open and rtrn must belong
        /// to it. This method neither opens, commits nor closes them.
        /// </summary>
        public bool InsertRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // No connection-string lookup happens here, so the return stays true unless an
            // exception is raised.
            bool blnSuccessFlag = true;
            string strSQL = "";
            // A new helper per call leaves no parameters from an earlier command on this one.
            clsDALPaymentMethodParameter objDALPaymentMethodParameter = new clsDALPaymentMethodParameter();
            try
            {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();
                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spInsertPaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
               
                // Assign dataset parameters
                // Set parameters from tblPaymentMethod record/row
                objDALPaymentMethodParameter.SetParameter(ref cmd, vdrPaymentMethod, clsEnum.enmSQLOperation.Insert);
                
                // Assign connection object to command object
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection that has an open transaction
                // unless that transaction is assigned. It also refuses a transaction that belongs
                // to another connection.
                cmd.Transaction = rtrn;

                // Execute the non-query command
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rolling back after a failure is left to the caller who owns rtrn.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This includes the unboxing failure when the first column of the result is not an
                // int.
                blnSuccessFlag = false;
                throw ex;
            }
            // The connection stays open on return so further work can join the same transaction.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Updates one payment method, keyed by the primary key inside vdrPaymentMethod. Returns
        /// false when no row matched.
        /// </summary>
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod)
        {
            // The flag is seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if the command never runs.
            int intRowsAffected = 0;
            
            // With Update the helper adds @lngPK from the row in addition to the data columns.
            clsDALPaymentMethodParameter objDALPaymentMethodParameter = new clsDALPaymentMethodParameter();
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spUpdatePaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
             
                // Assign dataset parameters
                // Set parameters from tblPaymentMethod record/row
                objDALPaymentMethodParameter.SetParameter(ref cmd, vdrPaymentMethod, clsEnum.enmSQLOperation.Update);
                
                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();
                try
                {
                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // Zero means no row has that key. A suppressed row count (-1) still counts as
                // success.
                if (intRowsAffected == 0)
                {
                    // A missing key is not an exception, so callers must check the return value.
                    blnSuccessFlag = false;
                }

                }
                finally
                {
                    // This also runs when the command throws.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // The rethrow makes this assignment invisible to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Errors raised by the parameter helper, such as reading a null typed column, also
                // land here.
                blnSuccessFlag = false;
                throw ex;
            }

           
            // False only for zero affected rows, provided the connection-string lookup succeeded.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Updates within the caller's transaction. rcnn must be open and rtrn must belong to it.
        /// Committing, rolling back and closing stay with the caller.
        /// </summary>
        public bool UpdateRow(dstPaymentMethod.tblPaymentMethodRow vdrPaymentMethod, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // There is no connection-string lookup, so only the row count can turn this false.
            bool blnSuccessFlag = true;
            string strSQL = "";
            // Stays 0 if execution throws.
            int intRowsAffected = 0;
            
            // A fresh helper per call keeps parameter names from being added twice.
            clsDALPaymentMethodParameter objDALPaymentMethodParameter = new clsDALPaymentMethodParameter();
            try
            {
                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                // Place value in strSQL
                strSQL = "spUpdatePaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;
                // Assign dataset parameters
                // Set parameters from tblPaymentMethod record/row
                objDALPaymentMethodParameter.SetParameter(ref cmd, vdrPaymentMethod, clsEnum.enmSQLOperation.Update);
                
                // Assign connection object to command object
                cmd.Connection = rcnn;
                // The command must carry the pending transaction of rcnn, or SqlClient refuses to
                // run it.
                cmd.Transaction = rtrn;
                // Execute the non-query command
                intRowsAffected = cmd.ExecuteNonQuery();
                // A zero count does not roll anything back. The caller decides what to do with the
                // transaction.
                if (intRowsAffected == 0)
                {
                    // The transaction stays open either way.
                    blnSuccessFlag = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // Unlike the other overloads, this one rethrows with a bare throw, which keeps the
                // original stack trace.
                blnSuccessFlag = false;
                throw;
            }
            catch (Exception)
            {
                // Any non-SQL failure also propagates unchanged.
                blnSuccessFlag = false;
                throw;
            }
            // The connection and transaction are still open here.
            return blnSuccessFlag;
        }

        /// <summary>
        /// Loads the payment methods linked to invoice vintFK. Returns false when the table is
        /// empty afterwards.
        /// </summary>
        public bool SelectByFKInvoice(int vintFK, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // The initial value is replaced by the connection-string lookup.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";

            // The connection is opened inside the try, so open failures are rethrown as well.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spSelectByFKForPaymentMethodByInvoice";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtPaymentMethod.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtPaymentMethod.Rows.Count == 0)
                {
                    // An invoice with no payment methods gives false, not an error, unless the
                    // table already held rows.
                    blnFoundFlag = false;
                }

                }
                finally
                {
                    // Reached whether or not the load threw.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Database errors reach the caller as exceptions.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // This path also covers constraint failures from Load on the typed table.
                DataRow[] rdrErrors;
                rdrErrors = rdtPaymentMethod.GetErrors();
                blnFoundFlag = false;
                // Rethrown, so the caller gets an exception rather than false.
                throw ex;
            }

            // True means at least one row is present in the table.
            return blnFoundFlag;
        }

            public bool SelectByEnumPaymentMethod(int venm, ref dstPaymentMethod.tblPaymentMethodDataTable rdtPaymentMethod)
        {
            // Same flag rules as the other selects.
            bool blnFoundFlag = true;
            string strSQL = "";
            string strConn = "";

            // Every step from the connection lookup to the load is covered by the handlers below.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();

                // Read in connection string from app.config file and place connection string in variable/object
                blnFoundFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spSelectByEnumForPaymentMethodByPaymentMethod";

                // Assign command text/sql to command object 
                cmd.CommandText = strSQL;

                // add parameters
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

                // Assign connection object to command object
                cmd.Connection = cnn;

                // Open the connection
                cnn.Open();

                // Fill the data table
                rdtPaymentMethod.Load(cmd.ExecuteReader());

                // Check whether any rows are returned
                if (rdtPaymentMethod.Rows.Count == 0)
                {
                    // No match gives false, but rows the table already held also count.
                    blnFoundFlag = false;
                }

                }
                finally
                {
                    // Also runs when an exception is thrown.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // The rethrow preserves the exception type for callers.
                blnFoundFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // GetErrors reads the errors recorded on the table's rows.
                DataRow[] rdrErrors;
                rdrErrors = rdtPaymentMethod.GetErrors();
                blnFoundFlag = false;
                // The exception propagates.
                throw ex;
            }

            // True means the table holds at least one row.
            return blnFoundFlag;
        }

        /// <summary>
        /// Deletes every payment method linked to invoice vintFK. Returns false when none were
        /// affected.
        /// </summary>
        public bool DeleteByFKInvoice(int vintFK)
        {
            // Seeded from the connection-string lookup.
            bool blnSuccessFlag = true;
            string strSQL = "";
            string strConn = "";
            // Stays 0 if the command throws.
            int intRowsAffected = 0;
            // The open call and the delete both run inside the try.
            try
            {
                // Instantiate the connection
                clsConnection objConnection = new clsConnection();
                
                // Read in connection string from Web.Config file and place connection string in variable/object
                blnSuccessFlag = objConnection.GetConnectionString(ref strConn);

                // Dimension and instantiate a connection object
                SqlConnection cnn = new SqlConnection(strConn);

                // Dimension and instantiate a command object
                SqlCommand cmd = new SqlCommand();

                // Set the command object type
                cmd.CommandType = CommandType.StoredProcedure;

                try
                {
                // Place value in strSQL
                strSQL = "spDeleteByFKForPaymentMethodByInvoice";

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
                // An invoice with no payment methods yields zero and returns false, which is not
                // an error.
                if (intRowsAffected == 0)
                {
                    // This does not distinguish an unknown invoice from one that simply had no
                    // payment methods.
                    blnSuccessFlag = false;
                }

                }
                finally
                {
                    // Reached on success and on failure.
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

           
            // True means one or more rows were removed, or that row counts were suppressed.
            return blnSuccessFlag;
        }
    }
}
