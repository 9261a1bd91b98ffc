namespace DORVAVO {
    using DORVAVO.Datasets.Standard;
    using System;
    using System.Data;
    using System.Data.SqlClient;
    
    
    /// <summary>
    /// Data access for PayBenefitInKind records. Each method without a connection parameter opens
    /// its own connection and closes it before returning. The overloads that take a connection and
    /// a transaction run on the caller's connection and leave opening, commit, rollback and closing
    /// to the caller.
    /// </summary>
    public class clsDALPayBenefitInKind {
        
        /// <summary>Selects a row in the PayBenefitInKind table</summary>
        /// <param name="vintPK">Value of the PK</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintPK has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains a new record or it doesn't contain a new record indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectRow(int vintPK, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            // Starts true and is then overwritten by GetConnectionString, so a false result there
            // is carried through as the return value unless the row count below sets it false
            // again.
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                // The returned flag is not checked before the connection is built, so a failed
                // lookup surfaces as an exception from the SqlConnection constructor or from Open,
                // not as a false return.
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spSelect1PayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                // The PK is sent as a 32-bit Int parameter named @lngPK, so the stored procedure
                // has to declare a parameter with that exact name.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load merges into whatever rows the table already holds, so a non-empty table
                // passed in keeps its old rows, and the count test below then sees the total
                // rather than only what this call returned.
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                // False here only means no rows were found. It does not mean an error, because
                // errors are rethrown rather than reported through the return value.
                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                // Close is reached only on success. When an exception is thrown the connection is
                // not closed here and is left to garbage collection.
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                // Rethrowing with "throw e1" resets the stack trace to this line, and the flag set
                // just above is never returned because the method exits by exception.
                throw e1;
            } catch(Exception e2) {
                // The array of rows in error is collected but not used before the rethrow.
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Selects all rows from the PayBenefitInKind table</summary>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains records or it doesn't contain any rows indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectRows(ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spSelectAllPayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                cmd.Connection = cnn;
                cnn.Open();
                // Loads every row the procedure returns into the caller's table, appending to any
                // rows already there.
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Deletes a row in the PayBenefitInKind</summary>
        /// <param name="vintPK">Value of the PK</param>
        /// <pre>
        /// Pre[vintPK has to be within range]
        /// </pre>
        /// <post>
        /// Post[A record can be deleted (if it exists) in the database in the PayBenefitInKind table]
        /// Post[The boolean value returned is true if the record is deleted otherwise false is returned]
        /// </post>
        public bool DeleteRow(int vintPK) {
            
            bool blnDeleted = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            
            try {
                /* Get the database connection string */
                clsConnection objConn = new clsConnection();
                blnDeleted = objConn.GetConnectionString(ref strConnectionString);
                            
                /* Create connection object */
                SqlConnection cnn = new SqlConnection(strConnectionString);

                /* Create SQL Command object */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spDelete1PayBenefitInKind";
                cmd.CommandText = strSQLstatement; 
                
                /* Add parameters */
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                /* Put the connection and command together */
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery reports the rows the procedure affected. A procedure that runs
                // SET NOCOUNT ON gives back -1, which is not 0, so this method would still report
                // success.
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                // A PK that matches no row gives 0 affected rows and a false return, with no
                // exception.
                if (intNoOfRowsAffected == 0) {
                    blnDeleted = false;
                }
                cnn.Close();
            } catch (SqlException e1) {
                blnDeleted = false;
                throw e1;
            } catch (Exception e2) {
                blnDeleted = false;
                throw e2;
            }
            return blnDeleted;
        }


        /// <summary>Deletes all rows in the PayBenefitInKind table</summary>
        /// <pre>
        /// Pre[None]
        /// </pre>
        /// <post>
        /// Post[All the records can be deleted in the database in the PayBenefitInKind table]
        /// Post[The boolean value returned is true if the records are deleted otherwise false is returned]
        /// </post>
        public bool DeleteRows() {
            
            bool blnDeleted = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            
            try {
                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnDeleted = objConn.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);

                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spDeleteAllPayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                
                /* Assign objects */
                cmd.Connection = cnn;
                cnn.Open();
                // An already empty table deletes 0 rows, so this returns false even though nothing
                // failed.
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                if (intNoOfRowsAffected == 0) {
                    blnDeleted = false;
                }
                cnn.Close();

            } catch (SqlException e1) {
                blnDeleted = false;
                throw e1;
            } catch (Exception e2) {
                blnDeleted = false;
                throw e2;
            }
            return blnDeleted;
        
        }


        /// <summary>Inserts a row into the PayBenefitInKind table</summary>
        /// <param name="vdrPayBenefitInKind">PayBenefitInKind datarow</param>
        /// <param name="rintPKRowJustInserted">PK of record just inserted</param>
        /// <pre>
        /// Pre[vdrPayBenefitInKind has to contain valid data]
        /// </pre>
        /// <post>
        /// Post[A record is be inserted in the database in the PayBenefitInKind table]
        /// Post[The new PK is returned in the referenced variable]
        /// </post>
        public bool InsertRow(dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind, ref int rintPKRowJustInserted) {

            bool blnSuccessfulInsert = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            // The parameter helper adds the column parameters to the command. For Insert it leaves
            // out @lngPK, so the new key comes from the database.
            clsDALPayBenefitInKindParameter objParameter = new clsDALPayBenefitInKindParameter();

            try {

                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnSuccessfulInsert = objConn.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                /* Create new SQL command */
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spInsertPayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                
                /* Assign datarow to the parameters in the arameter class file */
                objParameter.SetParameter(ref cmd, vdrPayBenefitInKind, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // The procedure is expected to return the new PK as the first column of its first
                // row. A null or non-int result makes this cast throw, and in that case
                // rintPKRowJustInserted keeps its earlier value.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
                cnn.Close();

            } catch (SqlException e1) {
                blnSuccessfulInsert = false;
                throw e1;
            } catch (Exception e2) {
                blnSuccessfulInsert = false;
                throw e2;
            }
            return blnSuccessfulInsert;

        }


        /// <summary>Inserts a row into the PayBenefitInKind table</summary>
        /// <param name="vdrPayBenefitInKind">PayBenefitInKind datarow</param>
        /// <param name="rintPKRowJustInserted">PK of record just inserted</param>
        /// <param name="rcnn">Connection object</param>
        /// <param name="rtrn">Transaction object</param>
        /// <pre>
        /// Pre[vdrPayBenefitInKind has to contain valid data]
        /// Pre[instance of clsConnection has to in place]
        /// </pre>
        /// <post>
        /// Post[A record is be inserted in the database in the PayBenefitInKind table]
        /// Post[The new PK is returned in the referenced variable]
        /// </post>
        ///
        public bool InsertRow(dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn) {

            bool blnSuccessfulInsert = true;
            String strSQLstatement = "";
            clsDALPayBenefitInKindParameter objParameter = new clsDALPayBenefitInKindParameter();

            try {

                // No connection is opened or closed here. rcnn must already be open and rtrn must
                // belong to that same connection, or ExecuteScalar throws.
                SqlCommand cmd = new SqlCommand();

                /* Create new SQL command */
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spInsertPayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                
                /* Assign datarow to the parameters in the arameter class file */
                objParameter.SetParameter(ref cmd, vdrPayBenefitInKind, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlCommand refuses to run on a connection with a pending local transaction
                // unless the command is enlisted in it, so this assignment is required when rtrn
                // is active.
                cmd.Transaction = rtrn;
                // The insert stays uncommitted until the caller commits rtrn. A rollback also
                // undoes it, even though the PK has already been handed back.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());


            } catch (SqlException e1) {
                blnSuccessfulInsert = false;
                throw e1;
            } catch (Exception e2) {
                blnSuccessfulInsert = false;
                throw e2;
            }
            return blnSuccessfulInsert;

        }


        /// <summary>Updates a record in the PayBenefitInKind table</summary>
        /// <param name="vdrPayBenefitInKind">PayBenefitInKind row</param>
        /// <pre>
        /// Pre[vdrPayBenefitInKind has to contain valid data]
        /// </pre>
        /// <post>
        /// Post[The corresponding record in the database in the PayBenefitInKind table is updated]
        /// Post[The entire record is replaced by vdrPayBenefitInKind, therefore the data in vdrPayBenefitInKind has to be valid]
        /// </post>
        public bool UpdateRow(dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind) {

            bool blnSuccessfulUpdate = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            clsDALPayBenefitInKindParameter objParameter = new clsDALPayBenefitInKindParameter();
                
            try {

                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnSuccessfulUpdate = objConn.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);

                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spUpdatePayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                
                /* Assign datarow to the parameters in the parameter class file */
                objParameter.SetParameter(ref cmd, vdrPayBenefitInKind, clsEnum.enmSQLOperation.Update);
               
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                // 0 affected rows means no record has the row's PK, and the method returns false
                // rather than throwing.
                if (intNoOfRowsAffected == 0) {
                    blnSuccessfulUpdate = false;
                }
                cnn.Close();
            
            } catch (SqlException e1) {
                blnSuccessfulUpdate = false;
                throw e1;
            } catch (Exception e2) {
                blnSuccessfulUpdate = false;
                throw e2;
            }
            return blnSuccessfulUpdate;
            
        }


        /// <summary>Updates a record in the PayBenefitInKind table</summary>
        /// <param name="rcnn">Connection object</param>
        /// <param name="rtrn">Transaction object</param>
        /// <param name="vdrPayBenefitInKind">PayBenefitInKind row</param>
        /// <pre>
        /// Pre[vdrPayBenefitInKind has to contain valid data]
        /// Pre[instance of clsConnection has to in place]
        /// </pre>
        /// <post>
        /// Post[The corresponding record in the database in the PayBenefitInKind table is updated]
        /// Post[The entire record is replaced by vdrPayBenefitInKind, therefore the data in vdrPayBenefitInKind has to be valid]
        /// </post>
        public bool UpdateRow(dstPayBenefitInKind.tblPayBenefitInKindRow vdrPayBenefitInKind, ref SqlConnection rcnn, ref SqlTransaction rtrn) {

            bool blnSuccessfulUpdate = true;
            String strSQLstatement = "";
            int intNoOfRowsAffected = 0;
            clsDALPayBenefitInKindParameter objParameter = new clsDALPayBenefitInKindParameter();
                
            try {

                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spUpdatePayBenefitInKind";
                cmd.CommandText = strSQLstatement;
                
                /* Assign datarow to the parameters in the parameter class file */
                objParameter.SetParameter(ref cmd, vdrPayBenefitInKind, clsEnum.enmSQLOperation.Update);
               
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // This runs inside the caller's transaction on rcnn. A false return does not roll
                // anything back; that decision stays with the caller.
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                if (intNoOfRowsAffected == 0) {
                    blnSuccessfulUpdate = false;
                }
            
            } catch (SqlException e) {
                blnSuccessfulUpdate = false;
                // A bare throw keeps the original stack trace, unlike the "throw e1" form used in
                // the other methods.
                throw;
            } catch (Exception e) {
                blnSuccessfulUpdate = false;
                throw;
            }
            return blnSuccessfulUpdate;
            
        }


        /// <summary>Selects records in the PayBenefitInKind table by the FK value which is the employee FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains new records or it doesn't contain any new records indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectByFKEmployee(int vintFK, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spSelectByFKForPayBenefitInKindByEmployee";
                cmd.CommandText = strSQLstatement;
                // The employee key goes in @lngFK. The procedure name alone decides which foreign
                // key column it is matched against.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Selects records in the PayBenefitInKind table by the FK value which is the pay FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains new records or it doesn't contain any new records indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectByFKPay(int vintFK, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same @lngFK parameter name as the other by-FK selects; only the procedure name
                // selects the pay key.
                strSQLstatement = "spSelectByFKForPayBenefitInKindByPay";
                cmd.CommandText = strSQLstatement;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Selects records in the PayBenefitInKind table by the FK value which is the payBenefitInKind FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains new records or it doesn't contain any new records indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectByFKEmployeeBenefitInKind(int vintFK, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Here @lngFK is matched through the employee benefit-in-kind procedure, not the
                // employee one.
                strSQLstatement = "spSelectByFKForPayBenefitInKindByEmployeeBenefitInKind";
                cmd.CommandText = strSQLstatement;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Deletes all rows in the PayBenefitInKind table by the FK value which is the employee FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <pre>
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[A record can be deleted in the database in the PayBenefitInKind table]
        /// Post[The boolean value returned is true if the record is deleted otherwise false is returned]
        /// </post>
        public bool DeleteByFKEmployee(int vintFK) {
            
            bool blnDeleted = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            
            try {
                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnDeleted = objConn.GetConnectionString(ref strConnectionString);

                /* Create new database connection */
                SqlConnection cnn = new SqlConnection(strConnectionString);
                
                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Deletes every row for the employee. The result is false when the employee has no
                // rows, which is not an error.
                strSQLstatement = "spDeleteByFKForPayBenefitInKindByEmployee";
                cmd.CommandText = strSQLstatement; 
                
                /* Add parameters */
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                /* Assign connection */
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                if (intNoOfRowsAffected == 0) {
                    blnDeleted = false;
                }
                cnn.Close();
            } catch (SqlException e1) {
                blnDeleted = false;
                throw e1;
            } catch (Exception e2) {
                blnDeleted = false;
                throw e2;
            }
            return blnDeleted;
        }


        /// <summary>Deletes all rows in the PayBenefitInKind table by the FK value which is they pay FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <pre>
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[A record can be deleted in the database in the PayBenefitInKind table]
        /// Post[The boolean value returned is true if the record is deleted otherwise false is returned]
        /// </post>
        public bool DeleteByFKPay(int vintFK) {
            
            bool blnDeleted = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            
            try {
                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnDeleted = objConn.GetConnectionString(ref strConnectionString);

                /* Create new database connection */
                SqlConnection cnn = new SqlConnection(strConnectionString);
                
                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Deletes every row for the pay key, and returns false when there were none.
                strSQLstatement = "spDeleteByFKForPayBenefitInKindByPay";
                cmd.CommandText = strSQLstatement; 
                
                /* Add parameters */
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                /* Assign connection */
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                if (intNoOfRowsAffected == 0) {
                    blnDeleted = false;
                }
                cnn.Close();
            } catch (SqlException e1) {
                blnDeleted = false;
                throw e1;
            } catch (Exception e2) {
                blnDeleted = false;
                throw e2;
            }
            return blnDeleted;
        }


        /// <summary>Deletes all rows in the PayBenefitInKind table by the FK value which is they payBenefitInKind FK value</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <pre>
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[A record can be deleted in the database in the PayBenefitInKind table]
        /// Post[The boolean value returned is true if the record is deleted otherwise false is returned]
        /// </post>
        public bool DeleteByFKEmployeeBenefitInKind(int vintFK) {
            
            bool blnDeleted = true;
            String strSQLstatement = "";
            String strConnectionString ="";
            int intNoOfRowsAffected = 0;
            
            try {
                /* Call database connection */
                clsConnection objConn = new clsConnection();
                blnDeleted = objConn.GetConnectionString(ref strConnectionString);

                /* Create new database connection */
                SqlConnection cnn = new SqlConnection(strConnectionString);
                
                /* Create new SQL command */
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Deletes every row for the employee benefit-in-kind key, and returns false when
                // there were none.
                strSQLstatement = "spDeleteByFKForPayBenefitInKindByEmployeeBenefitInKind";
                cmd.CommandText = strSQLstatement; 
                
                /* Add parameters */
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                /* Assign connection */
                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsAffected = cmd.ExecuteNonQuery();
                
                if (intNoOfRowsAffected == 0) {
                    blnDeleted = false;
                }
                cnn.Close();
            } catch (SqlException e1) {
                blnDeleted = false;
                throw e1;
            } catch (Exception e2) {
                blnDeleted = false;
                throw e2;
            }
            return blnDeleted;
        }
        
        /// <summary>Selects a record in the PayBenefitInKind table for a specific employee and a specific type of benefit  
        /// ordered descending by pay date and returns the latest one</summary>
        /// <param name="vintFKEmployeeBenefitInKind">Value of the FK</param>
        /// <param name="vintenmBenefitInKindType">Value of benefit type enum</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFKEmployeeBenefitInKind has to be within range]
        /// Pre[vintenmBenefitInKindType has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains a new record or it doesn't contain a new record indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectLatestPayBenefitInKindRowForEmployeeAndBenefitInKindType(int vintFKEmployeeBenefitInKind, int vintenmBenefitInKindType, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLstatement = "spxSelectPayBenefitInKindLatestForEmployeeAndBenefitType";
                cmd.CommandText = strSQLstatement;
                // Both values are sent as Int. The benefit type is passed as the enum's integer
                // value, so the procedure has to use the same numbering as the enum.
                cmd.Parameters.Add("@lngFKEmployeeBenefitInKind", SqlDbType.Int).Value = vintFKEmployeeBenefitInKind;
                cmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = vintenmBenefitInKindType;
                cmd.Connection = cnn;
                cnn.Open();
                // The procedure decides the ordering and how many rows are "latest". This method
                // only loads whatever the procedure returns.
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch (Exception e2) {
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


        /// <summary>Selects the latest record per payBenefitInKind FK in the PayBenefitInKind table descending by pay date for a specific employee and a specific type of benefit</summary>
        /// <param name="vintFKEmployee">Value of the FK</param>
        /// <param name="vintenmBenefitInKindType">Value of benefit type enum</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFKEmployee has to be within range]
        /// Pre[vintenmBenefitInKindType has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains new records or it doesn't contain any new records indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectLatestPayBenefitInKindRowsForEmployeeAndBenefitInKindType(int vintFKEmployee, int vintenmBenefitInKindType, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {
            
            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objConn = new clsConnection();
                blnSelected = objConn.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same parameters as the single-row version, except that the first key is the
                // employee rather than the employee benefit in kind.
                strSQLstatement = "spxSelectPayBenefitInKindLatestRowsForEmployeeAndBenefitType";
                cmd.CommandText = strSQLstatement;
                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                cmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = vintenmBenefitInKindType;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayBenefitInKind.Rows.Count == 0) {
                    blnSelected = false;
                }
                cnn.Close();

            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }


/// <summary>Selects a record in the PayBenefitInKind table for a specific employee benefit in kind whose end date is greater than
/// the tax year end date that is derived from the current date</summary>
        /// <param name="vintFK">Value of the FK</param>
        /// <param name="rdtPayBenefitInKind>PayBenefitInKind datatable</param>
        /// <pre>
        /// Pre[The PayBenefitInKind datatable can be empty]
        /// Pre[vintFK has to be within range]
        /// </pre>
        /// <post>
        /// Post[Either the PayBenefitInKind datatable contains any new records or it doesn't contain any new records indicating
        /// that the SELECT was unsuccessful. The number of rows in the datatable is extractable by the .Count property.]
        /// </post>
        public bool SelectPayBenefitInKindForActiveEmployeeBenefitInKind(int vintFK, ref  dstPayBenefitInKind.tblPayBenefitInKindDataTable rdtPayBenefitInKind) {

            bool blnSelected = true;
            String strSQLstatement = "";
            String strConnectionString ="";

            try {
                clsConnection objDAL = new clsConnection();
                blnSelected = objDAL.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The tax-year cut-off is worked out inside the procedure, so results depend on
                // the database server's current date, not the client's.
                strSQLstatement = "spxSelectPayBenefitInKindForActiveEmployeeBenefitInKind";
                cmd.CommandText = strSQLstatement;
                cmd.Parameters.Add("@lngFKEmployeeBenefitInKind", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayBenefitInKind.Load(cmd.ExecuteReader()); 
                if (rdtPayBenefitInKind.Rows.Count == 0) {
                blnSelected = false;
                }           cnn.Close();
            } catch(SqlException e1) {
                blnSelected = false;
                throw e1;
            } catch(Exception e2) {
                System.Data.DataRow[] rowsInError = rdtPayBenefitInKind.GetErrors();
                blnSelected = false;
                throw e2;
            }
            return blnSelected;
        }
    }
}
