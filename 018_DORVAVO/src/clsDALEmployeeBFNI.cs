/*
 * Wraps one table's stored procedures behind methods that return a bool. Each method gets a
 * connection string from clsConnection, opens its own SqlConnection, runs one StoredProcedure
 * command and closes the connection. The overloads that take a connection and a transaction run on
 * the caller's open connection instead. Reads fill a typed DataTable that the caller supplies,
 * through DataTable.Load. Writes take a typed row, and clsDALEmployeeBFNIParameter turns its
 * values into command parameters. A false return means no rows were found or affected, or the
 * connection-string lookup returned false; SQL and other exceptions are rethrown, not turned into
 * false.
 */
using System;
using System.Data.SqlClient;
using System.Data;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so no state carries from one call to the next and an instance can be
    /// created for each call.
    /// </summary>
    public class clsDALEmployeeBFNI
    {
        /// <summary>
        /// Loads the row keyed by vintPK into rdtEmployeeBFNI. Returns true only when the
        /// connection-string lookup succeeded and the table holds at least one row afterwards. For
        /// example, with an empty table and a key the procedure does not match, Load adds nothing,
        /// Rows.Count is 0 and the result is false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection cls_Connection = new clsConnection();

                // The lookup result seeds the return flag, and later steps can only lower it to
                // false. So a false lookup is returned as false unless an exception is raised
                // first.
                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spSelect1EmployeeBFNI";

                cmd.CommandText = strSQL;

                // The name @lngPK must match the parameter declared by spSelect1EmployeeBFNI, or
                // SQL Server rejects the call with a SqlException.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                // Load adds the reader's rows to whatever the table already holds, merging by
                // primary key if one is defined. The count test below therefore also counts rows
                // that were there before the call, so pass an empty table when the flag must
                // reflect only this query.
                rdtEmployeeBFNI.Load(cmd.ExecuteReader());

                if (rdtEmployeeBFNI.Rows.Count == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                // An exception from opening, executing or loading reaches the caller through this
                // rethrow, not as a false return.
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Fills rdtEmployeeBFNI with every row spSelectAllEmployeeBFNI returns; no parameters are
        /// sent. An empty result gives false, the same value a false connection-string lookup
        /// gives.
        /// </summary>
        public bool SelectRows(ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spSelectAllEmployeeBFNI";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                rdtEmployeeBFNI.Load(cmd.ExecuteReader());

                if (rdtEmployeeBFNI.Rows.Count == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK. A key with no matching row makes ExecuteNonQuery return
        /// 0, and the method returns false without throwing.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRecordAffected = 0;

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spDelete1EmployeeBFNI";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                // ExecuteNonQuery returns the number of rows affected. It returns -1 when the
                // procedure suppresses row counts, and since -1 is not 0 that counts as success
                // here.
                intRecordAffected = cmd.ExecuteNonQuery();

                if (intRecordAffected == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Runs the delete-all procedure with no arguments. On a table that is already empty, 0
        /// rows are affected and the result is false, which is not an error.
        /// </summary>
        public bool DeleteRows()
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRecordAffected = 0;

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spDeleteAllEmployeeBFNI";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                intRecordAffected = cmd.ExecuteNonQuery();

                if (intRecordAffected == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Inserts vdrEmployeeBFNI on a connection of its own and writes the new key into
        /// rintPKRowJustInserted. The key is read from the first column of the first row the
        /// procedure returns. No affected-row test is made, so apart from exceptions the result is
        /// the connection-string lookup result.
        /// </summary>
        public bool InsertRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            clsDALEmployeeBFNIParameter cls_Param = new clsDALEmployeeBFNIParameter();

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spInsertEmployeeBFNI";

                cmd.CommandText = strSQL;

                // SetParameter fills cmd.Parameters and must run before execution; calling it
                // twice on the same command would add every parameter twice.
                cls_Param.SetParameter(ref (cmd), vdrEmployeeBFNI, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();

                // The (int) unboxing needs a boxed int. A null result throws
                // NullReferenceException, and DBNull or any other numeric type throws
                // InvalidCastException; either one reaches the caller through the catch blocks.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Runs the same insert on the caller's connection and transaction. rcnn must already be
        /// open and rtrn must belong to it. This method never opens, closes, commits or rolls back,
        /// so the caller decides whether the new row is kept. The ref arguments are only read,
        /// never reassigned.
        /// </summary>
        public bool InsertRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            clsDALEmployeeBFNIParameter cls_Param = new clsDALEmployeeBFNIParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spInsertEmployeeBFNI";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrEmployeeBFNI, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;

                // SqlClient requires Transaction to be set while the connection has a pending
                // local transaction; without it, execution throws InvalidOperationException.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Sends the row's values, prepared by SetParameter in Update mode, to spUpdateEmployeeBFNI
        /// on its own connection. When 0 rows are affected, for example because no row matched, it
        /// returns false rather than throwing.
        /// </summary>
        public bool UpdateRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intCount = 0;
            clsDALEmployeeBFNIParameter cls_Param = new clsDALEmployeeBFNIParameter();

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spUpdateEmployeeBFNI";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrEmployeeBFNI, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();

                intCount = cmd.ExecuteNonQuery();

                if (intCount == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Runs the update on the caller's open rcnn inside rtrn and leaves commit, rollback and
        /// closing to the caller. A true result here means only that the affected count was not 0.
        /// </summary>
        public bool UpdateRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            int intRetVal = 0;
            clsDALEmployeeBFNIParameter cls_Param = new clsDALEmployeeBFNIParameter();

            try
            {
                var cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spUpdateEmployeeBFNI";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrEmployeeBFNI, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;

                cmd.Transaction = rtrn;

                intRetVal = cmd.ExecuteNonQuery();

                if (intRetVal == 0)
                {
                    flgSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Loads every row the by-Employee procedure matches for vintFK into rdtEmployeeBFNI.
        /// Several rows may come back, and none at all gives false.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spSelectByFKForEmployeeBFNIByEmployee";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                rdtEmployeeBFNI.Load(cmd.ExecuteReader());

                if (rdtEmployeeBFNI.Rows.Count == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Same steps as SelectByFKEmployee, but vintFK goes to the by-LUNICode procedure; only the
        /// procedure name differs.
        /// </summary>
        public bool SelectByFKLUNICode(int vintFK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spSelectByFKForEmployeeBFNIByLUNICode";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                rdtEmployeeBFNI.Load(cmd.ExecuteReader());

                if (rdtEmployeeBFNI.Rows.Count == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Deletes every row the by-Employee procedure matches for vintFK. An affected count above
        /// 1 still counts as success, while 0 gives false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRecordAffected = 0;

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spDeleteByFKForEmployeeBFNIByEmployee";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                intRecordAffected = cmd.ExecuteNonQuery();

                if (intRecordAffected == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }

        /// <summary>
        /// Deletes by the LUNICode foreign key in the same way; a key with no matching rows gives
        /// false, not an exception.
        /// </summary>
        public bool DeleteByFKLUNICode(int vintFK)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRecordAffected = 0;

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spDeleteByFKForEmployeeBFNIByLUNICode";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                intRecordAffected = cmd.ExecuteNonQuery();

                if (intRecordAffected == 0)
                {
                    flgSuccessful = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                flgSuccessful = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                flgSuccessful = false;
                throw err;
            }

            return flgSuccessful;
        }
    }
}
