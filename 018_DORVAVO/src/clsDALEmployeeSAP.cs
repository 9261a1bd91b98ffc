/*
 * Wraps the stored procedures for the employee SAP table in methods that each build their own
 * command and, except for the transactional overloads, open and close their own connection. Each
 * connection string comes from clsConnection.GetConnectionString, and its boolean result seeds the
 * method's return value. That value is then set to false when a read leaves no rows or a write
 * touches none. Reads load rows into a typed table passed in by the caller, and writes take a
 * typed row whose parameters clsDALEmployeeSAPParameter.SetParameter puts on the command. The
 * overloads that take a connection and transaction leave opening, committing and closing to the
 * caller, so several calls can share one transaction.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so each call is independent and an instance can be reused or created per
    /// call.
    /// </summary>
    public class clsDALEmployeeSAP
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table. Returns true when the
        /// connection string was found and the table holds at least one row afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool blnFound = true;
            string strProc = "";
            string strConn = "";

            try
            {
                                           
                clsConnection cnn = new clsConnection();

                // The flag starts from the connection-string lookup, and later steps only ever set
                // it to false. A false lookup result therefore stays false even when rows are
                // loaded.
                blnFound = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                // The using block disposes the connection even when opening or reading throws, so
                // the explicit Close below only runs on success.
                using (conn)
                {
                strProc = "spSelect1EmployeeSAP";

                cmd.CommandText = strProc;
                // The key is sent as a typed Int parameter named @lngPK, and the procedure must
                // declare a parameter with that name.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;

                conn.Open();

                // DataTable.Load adds to whatever rows the table already holds rather than
                // replacing them, so rows left from an earlier call stay in it.
                rdtEmployeeSAP.Load(cmd.ExecuteReader());

                // The count covers every row in the table, not just those just read. For example,
                // a table that already holds 3 rows gives true even if the procedure finds none.
                if (rdtEmployeeSAP.Rows.Count == 0)
                {
                    blnFound = false;
                }

                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (System.Data.SqlClient.SqlException sex)
            {
                // Both catch blocks throw the exception on, so a database or other failure never
                // shows up as a false return and the caller must handle it.
                blnFound = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }

            return blnFound;
        }

        /// <summary>
        /// Loads every row from the all-rows procedure into the caller's table. False means the
        /// table is empty afterwards or the connection string lookup failed.
        /// </summary>
        public bool SelectRows(ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool blnFound = true;
            string strProc = "";
            string strConn = "";

            try
            {

                clsConnection cnn = new clsConnection();

                blnFound = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                using (conn)
                {
                strProc = "spSelectAllEmployeeSAP";

                cmd.CommandText = strProc;
                // No parameters are added, so the procedure is called with none.
                cmd.Connection = conn;

                conn.Open();

                rdtEmployeeSAP.Load(cmd.ExecuteReader());

                if (rdtEmployeeSAP.Rows.Count == 0)
                {
                    blnFound = false;
                }

                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (System.Data.SqlClient.SqlException sex)
            {
                blnFound = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }

            return blnFound;
        }

          
        /// <summary>
        /// Deletes the row with key vintPK and reports whether the procedure affected any rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strProc = "";
            string strConn = "";
            int intRowAffected = 0;

            try
            {
                clsConnection cnn = new clsConnection();

                blnSuccess = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                using (conn)
                {
                strProc = "spDelete1EmployeeSAP";

                cmd.CommandText = strProc;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;

                conn.Open();

                // ExecuteNonQuery returns the affected row count. If the procedure turns off row
                // counting it returns -1, which is not zero and so leaves the flag true.
                intRowAffected = cmd.ExecuteNonQuery();

                // Deleting a key that does not exist affects 0 rows, which is reported as false
                // rather than as an error.
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }


                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            return blnSuccess;
        }
      
        
        /// <summary>
        /// Runs the delete-all procedure. An already empty table gives 0 affected rows and so
        /// returns false, not an exception.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strProc = "";
            string strConn = "";
            int intRowAffected = 0;

            try
            {
                clsConnection cnn = new clsConnection();

                blnSuccess = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                using (conn)
                {
                strProc = "spDeleteAllEmployeeSAP";

                cmd.CommandText = strProc;
                cmd.Connection = conn;

                conn.Open();

                intRowAffected = cmd.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }


                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            return blnSuccess;
        }
       

        /// <summary>
        /// Inserts one row on its own connection and writes the key returned by the procedure into
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strProc = "";
            string strConn = "";

            clsDALEmployeeSAPParameter clsParms = new clsDALEmployeeSAPParameter();

            try
            {
                clsConnection cnn = new clsConnection();

                blnSuccess = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProc = "spInsertEmployeeSAP";
                // Parameters are set from the row before the connection is attached or opened, so
                // a failure while building them happens before any database round trip.
                cmd.CommandText = strProc;

                //----------------------------------------
                // This is where, we call the setParamters
                //----------------------------------------
                clsParms.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Insert);

                using (conn)
                {
                cmd.Connection = conn;

                conn.Open();

                // ExecuteScalar reads the first column of the first result row, which must be an
                // int. No result, or a value of another type, makes the cast throw, and
                // rintPKRowJustInserted then keeps the value the caller passed in.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                conn.Close();
                }
            
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Inserts through a connection and transaction owned by the caller, who must have opened
        /// the connection and later commits or rolls back. This method neither opens, closes nor
        /// disposes either of them.
        /// </summary>
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strProc = "";

            clsDALEmployeeSAPParameter clsParms = new clsDALEmployeeSAPParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProc = "spInsertEmployeeSAP";
                cmd.CommandText = strProc;

                //----------------------------------------
                // This is where, we call the setParamters
                //----------------------------------------
                clsParms.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Insert);

                // The command needs both the connection and its transaction. SqlClient refuses to
                // run a command on a connection with a pending local transaction unless the
                // command's Transaction is set to it.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn; //<-- attach it tot his transaction... And it should come with the connection

                //-----------------------------------
                // The connection object must be open
                //-----------------------------------
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                // On error the transaction is left as it is, and the caller decides whether to
                // roll it back.
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            // Unlike the standalone overload, no connection string is read, so the result is true
            // whenever no exception occurs.
            return blnSuccess;
        }


        /// <summary>
        /// Updates the stored row that matches vdrEmployeeSAP on its own connection. False means no
        /// row matched or the connection string lookup failed.
        /// </summary>
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP)
        {
            bool blnSuccess = true;
            string strProc = "";
            string strConn = "";
            int intRowAffected = 0;
            clsDALEmployeeSAPParameter clsParms = new clsDALEmployeeSAPParameter();

            try
            {
                clsConnection cnn = new clsConnection();

                blnSuccess = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProc = "spUpdateEmployeeSAP";
                // The same parameter helper as in InsertRow is used, but here it is passed the
                // Update operation.
                cmd.CommandText = strProc;

                //--------------------------------------
                // This is where, we call the setParamters
                //--------------------------------------
                clsParms.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Update);

                using (conn)
                {
                cmd.Connection = conn;

                conn.Open();

                intRowAffected = cmd.ExecuteNonQuery();

                // A row count of 0, for example when the key carried in the row matches nothing,
                // returns false.
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the caller supplies an open connection with its
        /// transaction and keeps ownership of both.
        /// </summary>
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strProc = "";
            int intRowAffected = 0;

            clsDALEmployeeSAPParameter clsParms = new clsDALEmployeeSAPParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProc = "spUpdateEmployeeSAP";
                cmd.CommandText = strProc;

                //--------------------------------------
                // This is where, we call the setParamters
                //--------------------------------------
                clsParms.SetParameter(ref cmd, vdrEmployeeSAP, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // Runs inside the caller's transaction, so the change is kept only if the caller
                // commits it.
                intRowAffected = cmd.ExecuteNonQuery();

                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }

            } 
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            // No connection-string lookup happens here, so only a zero row count makes the result
            // false.
            return blnSuccess;
        }
       
       /// <summary>
       /// Loads every row whose foreign key equals vintFK into the caller's table. The same
       /// add-to-table and whole-table count rules as SelectRow apply.
       /// </summary>
       public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
       {
            bool blnFound = true;
            string strProc = "";
            string strConn = "";

            try
            {

                clsConnection cnn = new clsConnection();

                blnFound = cnn.GetConnectionString(ref strConn);

                SqlConnection conn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                using (conn)
                {
                strProc = "spSelectByFKForEmployeeSAPByEmployee";

                cmd.CommandText = strProc;
                // The foreign key goes in as @lngFK, not as @lngPK like in the key-based methods.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;

                conn.Open();

                // Any number of matching rows may be added here, and all of them join rows the
                // table already held.
                rdtEmployeeSAP.Load(cmd.ExecuteReader());

                if (rdtEmployeeSAP.Rows.Count == 0)
                {
                    blnFound = false;
                }

                conn.Close();
                }
            }
            //-----------------------------
            // Specific Exception
            //-----------------------------
            catch (System.Data.SqlClient.SqlException sex)
            {
                blnFound = false;
                throw (sex);
            }

            //-----------------------------
            // General Exception
            //-----------------------------
            catch (Exception ex)
            {
                blnFound = false;
                throw (ex);
            }

            return blnFound;
        }


       /// <summary>
       /// Deletes all rows tied to the foreign key vintFK. Returns false when none were affected or
       /// the connection string lookup failed, so a key with no such rows gives false.
       /// </summary>
       public bool DeleteByFKEmployee(int vintFK)
       {
           bool blnSuccess = true;
           string strProc = "";
           string strConn = "";
           int intRowAffected = 0;

           try
           {
               clsConnection cnn = new clsConnection();

               blnSuccess = cnn.GetConnectionString(ref strConn);

               SqlConnection conn = new SqlConnection(strConn);

               SqlCommand cmd = new SqlCommand();
               cmd.CommandType = CommandType.StoredProcedure;

               using (conn)
               {
               strProc = "spDeleteByFKForEmployeeSAPByEmployee";
               cmd.CommandText = strProc;

               cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
               cmd.Connection = conn;

               conn.Open();

               // Several rows may be removed, and any count other than zero keeps the flag true;
               // for example, 4 deleted rows gives true.
               intRowAffected = cmd.ExecuteNonQuery();

               if (intRowAffected == 0)
               {
                   blnSuccess = false;
               }

               conn.Close();
               }
           }
           //-----------------------------
           // Specific Exception
           //-----------------------------
           catch (SqlException sex)
           {
               blnSuccess = false;
               throw (sex);
           }

           //-----------------------------
           // General Exception
           //-----------------------------
           catch (Exception ex)
           {
               blnSuccess = false;
               throw (ex);
           }

           return blnSuccess;
       }
    }
}
