/*
 * Reads and writes PayAEO rows only through stored procedures: by key, all rows, by one of three
 * foreign keys, or by an enum value. Each self-contained method gets a connection string from
 * clsConnection, opens its own SqlConnection inside a using block and runs one command. The Insert
 * and Update overloads that take a connection and a transaction instead use the caller's open
 * connection and leave opening, committing and closing to the caller. Insert and update parameters
 * come from clsDALPayAEOParameter.SetParameter. Reads append into a caller-supplied typed table.
 * Each method returns false when nothing was read or affected, and every exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALPayAEO
    {
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // Data retrieval by PK.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";

            try
            {
                clsConnection oclsConnection = new clsConnection();
                // The result of GetConnectionString becomes the starting return value, and a later
                // zero-row check can only turn it false, never back to true.
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spSelect1PayAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to those already in the table, and rows
                // with a matching primary key are merged, so previous contents are kept.
                rdtPayAEO.Load(cmd.ExecuteReader());

                // Rows.Count counts the whole table, including rows present before the call. Pass
                // an empty table when false must mean that no row was found.
                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                // The using block disposes the connection even when the call throws.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spSelectAllPayAEO without parameters and appends every returned row to rdtPayAEO.
        /// An empty PayAEO table gives false, provided the passed table was empty too.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // Data retrieval with no parameters.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spSelectAllPayAEO";
                cmd.CommandText = strSQLCommand;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPayAEO.Load(cmd.ExecuteReader());

                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spDelete1PayAEO for one key and reports false when the procedure's affected-row
        /// count is zero, for example when no row has that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            // Deleting 1 row based on PK
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLCommand = "spDelete1PayAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of affected rows, so only exactly 0 gives
                // false. SQL Server reports -1 when row counting is switched off, and that value
                // passes as success.
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spDeleteAllPayAEO. Deleting from an already empty table affects 0 rows and so
        /// returns false, even though the call itself succeeded.
        /// </summary>
        public bool DeleteRows()
        {
            // Deleting all rows.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLCommand = "spDeleteAllPayAEO";
                cmd.CommandText = strSQLCommand;
                
                cmd.Connection = cnn;
                cnn.Open();
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one row on a connection of its own and returns the new key through
        /// rintPKRowJustInserted. The key is left unchanged if the call throws before the scalar is
        /// read.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted)
        {
            // Inserting a new row.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            clsDALPayAEOParameter oclsParam = new clsDALPayAEOParameter();

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spInsertPayAEO";
                cmd.CommandText = strSQLCommand;

                // Insert mode adds no @lngPK, so the row's own key value is never sent.
                oclsParam.SetParameter(ref cmd, vdrPayAEO, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // The cast expects the first column of the first row the procedure returns to be
                // an int. A null result or another numeric type throws, and the catch rethrows it.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional insert for callers that group several writes. rcnn must already be open
        /// and rtrn must have been started on it. This method does not open, close, commit or roll
        /// back, so a failure here leaves that decision to the caller.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayAEO.tblPayAEORow vdrPayAEO,
                                ref int rintPKRowJustInserted,
                                ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            // Inserting a new row.
            bool blnSuccess = true;
            string strSQLCommand = "";
            clsDALPayAEOParameter oclsParam = new clsDALPayAEOParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spInsertPayAEO";
                cmd.CommandText = strSQLCommand;

                oclsParam.SetParameter(ref cmd, vdrPayAEO, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient refuses to execute a command on a connection with a pending local
                // transaction unless the command's Transaction is set to that transaction.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates one row on its own connection and returns false when no row was affected, for
        /// example when the row's key matches nothing.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayAEO.tblPayAEORow vdrPayAEO)
        {
            // Updating 1 row.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            clsDALPayAEOParameter oclsParam = new clsDALPayAEOParameter();

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spUpdatePayAEO";
                cmd.CommandText = strSQLCommand;

                // Update mode adds @lngPK from the row's key column, and that key selects which
                // database row the procedure changes.
                oclsParam.SetParameter(ref cmd, vdrPayAEO, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional update with the same rules as the transactional insert: the caller owns
        /// the open connection and the transaction. A zero affected-row count returns false but
        /// does not roll anything back.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayAEO.tblPayAEORow vdrPayAEO,
                                ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            // Updating 1 row.
            bool blnSuccess = true;
            string strSQLCommand = "";
            int iRowCount = 0;
            clsDALPayAEOParameter oclsParam = new clsDALPayAEOParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spUpdatePayAEO";
                cmd.CommandText = strSQLCommand;

                oclsParam.SetParameter(ref cmd, vdrPayAEO, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool SelectByFKPay(int vintFK, ref Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // Selects rows based on a FK such as : Company
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spSelectByFKForPayAEOByPay";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayAEO.Load(cmd.ExecuteReader());

                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same pattern as SelectByFKPay, but filters through spSelectByFKForPayAEOByLUAEO on the
        /// LUAEO foreign key.
        /// </summary>
        public bool SelectByFKLUAEO(int vintFK, ref Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // Selects rows based on a FK such as : Company
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spSelectByFKForPayAEOByLUAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayAEO.Load(cmd.ExecuteReader());

                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same pattern again, with spSelectByFKForPayAEOByEmployeeAEO filtering on the EmployeeAEO
        /// foreign key.
        /// </summary>
        public bool SelectByFKEmployeeAEO(int vintFK, ref Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // Selects rows based on a FK such as : Company
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";

            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spSelectByFKForPayAEOByEmployeeAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayAEO.Load(cmd.ExecuteReader());

                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row linked to one Pay key through spDeleteByFKForPayAEOByPay. Having no
        /// linked rows is reported as false, not as an error.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
        {
            // Deleting by FK.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spDeleteByFKForPayAEOByPay";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes by the LUAEO foreign key. Zero affected rows gives false, exactly as in
        /// DeleteByFKPay.
        /// </summary>
        public bool DeleteByFKLUAEO(int vintFK)
        {
            // Deleting by FK.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spDeleteByFKForPayAEOByLUAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes by the EmployeeAEO foreign key with the same zero-count rule as the other
        /// foreign-key deletes.
        /// </summary>
        public bool DeleteByFKEmployeeAEO(int vintFK)
        {
            // Deleting by FK.
            bool blnSuccess = true;
            string strSQLCommand = "";
            string strConnection = "";
            int iRowCount = 0;
            try
            {
                clsConnection oclsConnection = new clsConnection();
                blnSuccess = oclsConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLCommand = "spDeleteByFKForPayAEOByEmployeeAEO";
                cmd.CommandText = strSQLCommand;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iRowCount = cmd.ExecuteNonQuery();
                if (iRowCount == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

    

        /// <summary>
        /// Selects the rows whose lngenmAEO equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumAEO(int venm, ref DORVAVO.Datasets.Standard.dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            // blnRowFound plays the same role as blnSuccess in the other methods: it starts as the
            // connection-string result and becomes false on an empty table.
            bool blnRowFound = true;
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnRowFound = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForPayAEOByAEO";
                // The enum value goes in as @lngenm, unlike the foreign-key reads, which use
                // @lngFK.
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPayAEO.Load(cmd.ExecuteReader());
                // As in the other reads, rows already in the table count, so a pre-filled table
                // returns true even when no row matched.
                if (rdtPayAEO.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
}
}
