 /*
  * Runs the stored procedures behind tblPensionSyncSubmissionPayLink: each public method builds a
  * new SqlCommand of type StoredProcedure, sets its parameters, executes it and reports the
  * outcome as a bool. Ten methods get a connection string from clsConnection, open their own
  * SqlConnection inside a using block and close it again. The InsertRow and UpdateRow overloads
  * that take a connection and transaction instead run on the caller's open connection inside the
  * caller's transaction, leaving commit, rollback and closing to the caller. Insert and update
  * parameters come from clsDALPensionSyncSubmissionPayLinkParameter.SetParameter. A false return
  * reflects the connection-string lookup or zero rows loaded or affected, while errors are
  * rethrown.
  */
 using System;
 using System.Data;
 using System.Data.SqlClient;
 using System.Linq;
 
 using DORVAVO.Datasets.Standard;
 
 namespace DORVAVO
 {
    /// <summary>
    /// The class holds no fields, so an instance carries no state between calls and may be reused
    /// or discarded freely.
    /// </summary>
    public class clsDALPensionSyncSubmissionPayLink
    {
        /// <summary>
        /// This method calls the stored procedure spSelect1PensionSyncSubmissionPayLink 
        /// to select a single row from the table tblPensionSyncSubmissionPayLink
        /// and populates the dataset rdtPensionSyncSubmissionPayLink with the row that is selected.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            // Starts true, is then replaced by the connection-string lookup result, and is set
            // false again only when no row is loaded.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            try
            {
                clsConnection clsconn = new clsConnection();
                // If the lookup returns false, blnSuccess stays false even when the select later
                // finds the row, because only the zero-row check below writes it again.
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelect1PensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                // The key is sent as @lngPK, the same parameter name the delete-by-key call uses.
                Cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
 
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                // DataTable.Load adds the reader's rows to whatever the caller's table already
                // holds rather than replacing them, so callers should pass an empty table to see
                // only this result.
                rdtPensionSyncSubmissionPayLink.Load(Cmd.ExecuteReader());
 
                // The count covers every row in the table, including rows present before the call;
                // for example, a table holding 1 earlier row gives a count of 1 and no false even
                // when vintPK matched nothing.
                if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
 
                // Close is only reached on success. If an exception is thrown, the connection is
                // disposed by the using block.
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                // Both catch blocks rethrow, so callers must handle SqlException and other errors
                // themselves; the bool only ever reports the lookup or no-row outcome.
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spSelectAllPensionSyncSubmissionPayLink 
        /// to select all rows from the table tblPensionSyncSubmissionPayLink
        /// and populates the dataset rdtPensionSyncSubmissionPayLink with the rows that are selected.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool SelectRows(ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            // Same flow as SelectRow but with no key parameter, so every row the procedure returns
            // is appended to the caller's table.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectAllPensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
 
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                rdtPensionSyncSubmissionPayLink.Load(Cmd.ExecuteReader());
 
                // An empty table after the load gives false, so callers should read false here as
                // "no rows" rather than as an error, since real errors arrive as exceptions.
                if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
 
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spDelete1PensionSyncSubmissionPayLink 
        /// to delete a specific row in the table tblPensionSyncSubmissionPayLink.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            // Deletes by key through @lngPK; the number of affected rows decides the result.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            int lngNoOfRowsAffected = 0;
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDelete1PensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                Cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
 
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                // Only exactly zero counts as failure: if the procedure sets NOCOUNT ON,
                // ExecuteNonQuery returns -1, which is not 0 and is reported as success even when
                // nothing was deleted.
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spDeleteAllPensionSyncSubmissionPayLink 
        /// to delete all rows in the table tblPensionSyncSubmissionPayLink.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool DeleteRows()
        {
            // Takes no parameters and clears the whole table, so calling it on an already empty
            // table affects zero rows and returns false.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            int lngNoOfRowsAffected = 0;
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteAllPensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
 
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spInsertPensionSyncSubmissionPayLink 
        /// to insert a row into the table tblPensionSyncSubmissionPayLink.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted)
        {
            // For this overload the connection-string lookup result is what gets returned, since
            // nothing after that line sets blnSuccess again unless an exception is thrown.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            clsDALPensionSyncSubmissionPayLinkParameter clsParam = new clsDALPensionSyncSubmissionPayLinkParameter();
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spInsertPensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                // Passing enmSQLOperation.Insert tells the parameter builder which operation's
                // parameter list to build from the row.
                clsParam.SetParameter(ref Cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Insert);

                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                // ExecuteScalar returns the first column of the first row the procedure produces;
                // the int cast expects the new key there, and a null result throws
                // NullReferenceException on unboxing while DBNull or another type throws
                // InvalidCastException.
                rintPKRowJustInserted = (int)Cmd.ExecuteScalar();
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spInsertPensionSyncSubmissionPayLink 
        /// to insert a row into the table tblPensionSyncSubmissionPayLink.
        /// The PK of the row just inserted is returned.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink,
                                    ref int rintPKRowJustInserted, ref SqlConnection rcnn,
                                    ref SqlTransaction rtrn)
        {
            // Uses the caller's connection and transaction, so rcnn must already be open; nothing
            // here opens, closes, commits or rolls back, and the caller decides the transaction's
            // outcome.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            clsDALPensionSyncSubmissionPayLinkParameter clsParam = new clsDALPensionSyncSubmissionPayLinkParameter();
            try
            {
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spInsertPensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                clsParam.SetParameter(ref Cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Insert);

                Cmd.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless Cmd.Transaction is that same transaction, so rtrn must be the
                // one begun on rcnn.
                Cmd.Transaction = rtrn;
                // The new key is written to rintPKRowJustInserted before the transaction commits;
                // if the caller later rolls back, that key refers to no stored row.
                rintPKRowJustInserted = (int)Cmd.ExecuteScalar();
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spUpdatePensionSyncSubmissionPayLink 
        /// to update a row in the table tblPensionSyncSubmissionPayLink.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink)
        {
            // Own-connection update: opens a connection, runs the update procedure once and closes
            // it, so it cannot be grouped with other changes in one transaction.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            int lngNoOfRowsAffected = 0;
            clsDALPensionSyncSubmissionPayLinkParameter clsParam = new clsDALPensionSyncSubmissionPayLinkParameter();
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spUpdatePensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                // Passing enmSQLOperation.Update tells the parameter builder to build the update
                // form of the parameter list from the row.
                clsParam.SetParameter(ref Cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Update);
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                // Zero affected rows means no row matched the key carried in the passed row, which
                // is reported as false rather than thrown.
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// This method calls the stored procedure spUpdatePensionSyncSubmissionPayLink 
        /// to update a row in the table tblPensionSyncSubmissionPayLink.
        /// The method returns True if the method is successful, otherwise, it returns False.
        /// </summary>
        public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink,
                                      ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Returns false when no row was updated but leaves rtrn untouched, so the caller must
            // check the result and decide whether to roll back the rest of its transaction.
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            int lngNoOfRowsAffected = 0;
            clsDALPensionSyncSubmissionPayLinkParameter clsParam = new clsDALPensionSyncSubmissionPayLinkParameter();
            try
            {
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spUpdatePensionSyncSubmissionPayLink";
                Cmd.CommandText = strStoredProcName;
                clsParam.SetParameter(ref Cmd, vdrPensionSyncSubmissionPayLink, clsEnum.enmSQLOperation.Update);
                Cmd.Connection = rcnn;
                Cmd.Transaction = rtrn;
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        public bool SelectByFKPay(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectByFKForPensionSyncSubmissionPayLinkByPay";
                Cmd.CommandText = strStoredProcName;
                Cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                rdtPensionSyncSubmissionPayLink.Load(Cmd.ExecuteReader());
 
                if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
 
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// Same as SelectByFKPay but filters on the pension sync transaction key; rows are appended
        /// to the caller's table, so loading two keys into one table combines their rows.
        /// </summary>
        public bool SelectByFKPensionSyncTransaction(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spSelectByFKForPensionSyncSubmissionPayLinkByPensionSyncTransaction";
                Cmd.CommandText = strStoredProcName;
                Cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                rdtPensionSyncSubmissionPayLink.Load(Cmd.ExecuteReader());
 
                if (rdtPensionSyncSubmissionPayLink.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
 
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// Removes all link rows for one pay in a single call; a pay with no links affects zero
        /// rows and returns false, so false here can simply mean there was nothing to delete.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
        {
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            int lngNoOfRowsAffected = 0;
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteByFKForPensionSyncSubmissionPayLinkByPay";
                Cmd.CommandText = strStoredProcName;
                Cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            return blnSuccess;
        }
 
        /// <summary>
        /// Removes all link rows for one pension sync transaction key; as with the other deletes,
        /// zero affected rows returns false and database errors are rethrown.
        /// </summary>
        public bool DeleteByFKPensionSyncTransaction(int vintFK)
        {
            bool blnSuccess = true;
 
            string strStoredProcName = "";
            string strConn = "";
            int lngNoOfRowsAffected = 0;
            try
            {
                clsConnection clsconn = new clsConnection();
                blnSuccess = clsconn.GetConnectionString(ref strConn);
 
                SqlConnection Conn;
                Conn = new SqlConnection(strConn);
 
                SqlCommand Cmd;
                Cmd = new SqlCommand();
                Cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcName = "spDeleteByFKForPensionSyncSubmissionPayLinkByPensionSyncTransaction";
                Cmd.CommandText = strStoredProcName;
                Cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                Cmd.Connection = Conn;
                using (Conn)
                {
                Conn.Open();
                lngNoOfRowsAffected = Cmd.ExecuteNonQuery();
                if (lngNoOfRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                Conn.Close();
                }
            }
            catch (SqlException myException)
            {
                blnSuccess = false;
                throw myException;
            }
            catch (Exception myException)
            {
                blnSuccess = false;
                throw myException;
            }
 
            // Reaching this line means no exception occurred, so the value is the lookup result,
            // or false if the delete affected no rows.
            return blnSuccess;
        }
	}
}
