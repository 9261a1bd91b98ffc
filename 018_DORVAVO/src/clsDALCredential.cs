using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO 
{
    /// <summary>
    /// Runs the credential stored procedures. Each method without a connection argument opens and
    /// closes its own connection. The overloads that take a connection and transaction use the
    /// caller's and leave commit, rollback and closing to the caller.
    /// </summary>
    public class clsDALCredential
    {
        
        /// <summary>
        /// Loads the row with key vintPK into rdtCredential. Load merges into any rows already
        /// there, so a table that is not empty can hide a miss.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstCredential.tblCredentialDataTable rdtCredential)
        {
            // Function declaration
            Boolean blnResult = true;
            String strProcName = "";
            string strConstr = "";
            
            try
            {
                // Second instantiate new clsConnection object.
                //
                clsConnection cls = new clsConnection();
                // The result of the connection string lookup is overwritten later and never
                // checked. An empty string fails later, at Open.
                blnResult = cls.GetConnectionString(ref strConstr);
                

              
                // The connection is not in a using block. If an exception occurs before Close, it
                // stays open until it is garbage collected.
                SqlConnection cnn = new SqlConnection(strConstr);
                

                
                // Third, set up the command.
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1Credential";
                cmd.CommandText = strProcName;
                // Fourth, Set up parameter(s)
                // Input parameter and value for primary key
                // Variable vintPK is the input value for this parameter
                //
                cmd.Parameters.Add( "@lngPK",  System.Data.SqlDbType.Int).Value = vintPK;
                //
                // Attach the command object to the connection object
                //
                cmd.Connection = cnn;
                // Open the connection
                //
                cnn.Open();
				// runs the stored procedure
                rdtCredential.Load(cmd.ExecuteReader());
				
				// Trap for an empty result set

                if (rdtCredential.Rows.Count == 0)
                {   //Code Block If table has no returned rows
                    // False means no rows were found. A missing key is reported this way, not as
                    // an exception.
                    blnResult = false;
                }
                
                cnn.Close();
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }
        
        /// <summary>
        /// Loads every credential row. It returns false when the table is empty after loading, so
        /// an empty database reads as a failure.
        /// </summary>
        public bool SelectRows(ref dstCredential.tblCredentialDataTable rdtCredential)
        {
        
            // Function declaration
            
            Boolean blnResult = true;
            String strProcName = "";
            string strConstr = "";
            try
            {
                // Instantiate new clsConnection object.
                //
                clsConnection cls = new clsConnection();
                blnResult = cls.GetConnectionString(ref strConstr);
                

                
                SqlConnection cnn = new SqlConnection(strConstr);
                


                
                // Instantiate new command obkject
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllCredential";
                cmd.CommandText = strProcName;
                cmd.Connection = cnn;
                cnn.Open();
                
                
                // The reader is not closed explicitly. Closing the connection ends it.
                rdtCredential.Load(cmd.ExecuteReader());
				// Trap for an empty result set
                if (rdtCredential.Rows.Count == 0)
                {   //Code Block If table has no returned rows
                    blnResult = false;
                }
                cnn.Close();
                
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }
        
        /// <summary>
        /// Deletes the row with key vintPK. It returns false when no row was affected, for example
        /// when the key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            // Delete a row
            // Returns boolean

            // Function declaration
            Boolean blnResult = true;

            String strProcName = "";
            string strConstr = "";
            int ir = 0;
            
            try
            {
                // Instantiate new clsConnection object.
                //
                clsConnection cls = new clsConnection();
                blnResult = cls.GetConnectionString(ref strConstr);
                SqlConnection cnn = new SqlConnection(strConstr);
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1Credential";
                cmd.CommandText = strProcName;
                
                // Third, Set up parameter(s)
                // Input parameter and value for primary key
                // Variable vintPK is the input value for this parameter
                //
                cmd.Parameters.Add( "@lngPK",  System.Data.SqlDbType.Int).Value = vintPK;
                //
                // Attach the command object to the connection object
                //
                cmd.Connection = cnn;
                
                cnn.Open();
				// Run the command
				// blnResult false if fail
                ir = cmd.ExecuteNonQuery();
                // The row count depends on the procedure. If it sets NOCOUNT ON, the count is -1,
                // not 0, and a miss is still reported as true.
                if (ir == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }
        
        /// <summary>
        /// Deletes every credential row. On an empty table, ir is 0 and the method returns false
        /// even though nothing failed.
        /// </summary>
        public bool DeleteRows()
        {
            // Delete All Rows from table
            // Returns boolean
            
            // Function declaration
            Boolean blnResult = true;

            String strProcName = "";
            string strConstr = "";
            int ir = 0;
            try
            {
            
                // Instantiate new clsConnection object.
                //
                clsConnection cls = new clsConnection();
                blnResult = cls.GetConnectionString(ref strConstr);
                SqlConnection cnn = new SqlConnection(strConstr);

                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllCredential";
                cmd.CommandText = strProcName;

                //
                // Attach the command object to the connection object
                //
                cmd.Connection = cnn;
                
                cnn.Open();
				// Run the command
				// blnResult false if fail
                ir = cmd.ExecuteNonQuery();
                if (ir == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
                
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }
        
        /// <summary>
        /// Inserts the row and returns its new key in rintPKRowJustInserted. The procedure must
        /// select the new identity as the first column of its first row.
        /// </summary>
        public bool InsertRow(dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted)
        {
            // Insert a row
            // Insert a dataset row 
            // Return a boolean resul
            
            // Function declaration

            Boolean blnResult = true;
            String strProcName = "";
            string strConstr = "";
            
            // clsDALCredentialParameter
            clsDALCredentialParameter cls = new clsDALCredentialParameter ();
            
            try
            {
                // Instantiate new clsConnection object.
                //
                clsConnection cls2 = new clsConnection();
                blnResult = cls2.GetConnectionString(ref strConstr);
                SqlConnection cnn = new SqlConnection(strConstr);

                
                
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertCredential";
                cmd.CommandText = strProcName;
                
                // The Insert operation leaves out @lngPK, because the key comes from the database.
                cls.SetParameter( ref cmd, vdrCredential, clsEnum.enmSQLOperation.Insert );
                
                cmd.Connection = cnn;
                
                cnn.Open();
                // Use ExecuteSalar as we need an identity column returned
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                
                cnn.Close();
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        
        
        /// <summary>
        /// Transactional insert. rcnn must be open and must be the connection that rtrn was started
        /// on, or ExecuteScalar throws. This method never opens, closes, commits or rolls back.
        /// </summary>
        public bool InsertRow(dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn )
        {
            // Insert a row
            // Insert a dataset row 
            // Return a boolean result
            
            // Function declaration

            Boolean blnResult = true;
            String strProcName = "";
            // clsDALCredentialParameter
            clsDALCredentialParameter cls = new clsDALCredentialParameter ();
            
            try
            {
                // mandatory property is that the connection object
                // created by 'BeginTransaction' is pushed to this command object
                //
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertCredential";
                cmd.CommandText = strProcName;
                cls.SetParameter( ref cmd, vdrCredential, clsEnum.enmSQLOperation.Insert );
                
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending transaction
                // unless that transaction is set on the command.
                cmd.Transaction = rtrn;
                // Use ExecuteSalar as we need an identity column returned
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        
        /// <summary>
        /// Updates the row with the key in vdrCredential. It returns false when no row was
        /// affected.
        /// </summary>
        public bool UpdateRow(dstCredential.tblCredentialRow vdrCredential)
        {
        // Function declaration
            Boolean blnResult = true;
            String strProcName = "";
            string strConstr = "";
            int ir = 0;
             // clsDALCredentialParameter
            clsDALCredentialParameter cls = new clsDALCredentialParameter();
            try
            {
                // Instantiate new clsConnection object.
                //
                clsConnection cls2 = new clsConnection();
                blnResult = cls2.GetConnectionString(ref strConstr);
                SqlConnection cnn = new SqlConnection(strConstr);
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateCredential";
                cmd.CommandText = strProcName;
                // Update mode adds @lngPK from the row, so the row's key must be set.
                cls.SetParameter( ref cmd, vdrCredential, clsEnum.enmSQLOperation.Update );
                cmd.Connection = cnn;
                cnn.Open();
                // Run the command
				// blnResult false if fail
                ir = cmd.ExecuteNonQuery();
                if (ir == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }
        
        
        /// <summary>
        /// Transactional update, under the same rules as the transactional insert. When this
        /// returns false, the caller decides whether to roll back.
        /// </summary>
        public bool UpdateRow(dstCredential.tblCredentialRow vdrCredential, ref SqlConnection rcnn, ref SqlTransaction rtrn )
        {
         // Function declaration
            Boolean blnResult = true;
            String strProcName = "";
            int ir = 0;
             // clsDALCredentialParameter
            clsDALCredentialParameter cls = new clsDALCredentialParameter ();
            try
            {
                // mandatory property is that the connection object
                // created by 'BeginTransaction' is pushed to this command object
                SqlCommand cmd = new SqlCommand();
                //
                cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateCredential";
                cmd.CommandText = strProcName;
                cls.SetParameter( ref cmd, vdrCredential, clsEnum.enmSQLOperation.Update );
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // Run the command
				// blnResult false if fail
                ir = cmd.ExecuteNonQuery();
                if (ir == 0)
                {
                    blnResult = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException ex )
            {   // Code Block Catch SQL Exception
                blnResult = false;
                throw ex;
            }
            catch ( System.Exception ex )
            {   // Code Block Catch Any Other Exception
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

    }
    
}
