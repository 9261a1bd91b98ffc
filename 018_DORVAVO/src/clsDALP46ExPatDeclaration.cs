/*
 * Reads and writes P46 ex-pat declaration rows in SQL Server, with one stored procedure per
 * operation: select by key, select all, select by employee, delete by key, delete all, delete by
 * employee, insert and update. Most methods get a connection string from clsConnection, open a
 * private SqlConnection, run one SqlCommand of type StoredProcedure and close the connection in a
 * finally block once it is open. Reads load into a typed tblP46ExPatDeclarationDataTable passed by
 * ref. Inserts and updates take a typed row whose values
 * clsDALP46ExPatDeclarationParameter.SetParameter adds to the command. The InsertRow and UpdateRow
 * overloads that take rcnn and rtrn run on the caller's open connection and transaction and leave
 * their lifetime to the caller. Errors are rethrown to the caller, and a false return marks an
 * empty result or no rows affected.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// The class holds no state, so each call stands alone and one instance can serve any number of
    /// calls.
    /// </summary>
    public class clsDALP46ExPatDeclaration
    {
        public bool SelectRow(int vintPK,
            ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                clsConnection objconn = new clsConnection();
                // The lookup result is kept in blnSuccess and the method carries on regardless. A
                // false here is never reset, so it is returned even after a successful read.
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spSelect1P46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                // The inner try/finally closes the connection whether the load succeeds or throws,
                // and any exception then reaches the outer catch blocks. Open sits outside this
                // block, so a failed Open leaves nothing open to close.
                try
                {
                    // Load reads the first result set into the typed table. With a primary key
                    // defined, rows with a key already present are merged rather than duplicated.
                    rdtP46ExPatDeclaration.Load(objSQLCmd.ExecuteReader());
                    if (rdtP46ExPatDeclaration.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all rows that spSelectAllP46ExPatDeclaration returns. Given an empty table, a
        /// false return means the table in the database had no rows for the procedure to return.
        /// </summary>
        public bool SelectRows(ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spSelectAllP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    rdtP46ExPatDeclaration.Load(objSQLCmd.ExecuteReader());
                    if (rdtP46ExPatDeclaration.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the row with key vintPK. The affected-row count decides the result: 1 gives
        /// true, while 0, for a key that does not exist, gives false.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spDelete1P46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    // A procedure that suppresses row counts makes ExecuteNonQuery return -1. Only
                    // 0 is tested, so -1 still counts as success.
                    intRowAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Removes every row through spDeleteAllP46ExPatDeclaration. Calling it on an already empty
        /// table returns false because 0 rows are affected.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spDeleteAllP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    intRowAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Inserts one typed row on a private connection and passes the new key back through
        /// rintPKRowJustInserted. The bool result depends only on the connection-string lookup,
        /// because a failed insert throws instead.
        /// </summary>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration,
            ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            clsDALP46ExPatDeclarationParameter objSQLParameter = new clsDALP46ExPatDeclarationParameter();

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spInsertP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                // The Insert flag lets the parameter helper fill the command with the values the
                // insert procedure takes from vdrP46ExPatDeclaration.
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    // The cast unboxes the first column of the first row that the procedure
                    // returns, and it succeeds only for an SQL int. A null or decimal result
                    // throws, leaving rintPKRowJustInserted unchanged, and the finally below still
                    // closes the connection.
                    rintPKRowJustInserted = (int)objSQLCmd.ExecuteScalar();
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs the insert on the caller's connection and transaction, so it can sit in one unit of
        /// work with other writes. rcnn must already be open with rtrn started on it. This method
        /// neither closes the connection nor commits the transaction, and it returns true whenever
        /// it returns.
        /// </summary>
        public bool InsertRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            clsDALP46ExPatDeclarationParameter objSQLParameter = new clsDALP46ExPatDeclarationParameter();

            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spInsertP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = rcnn;
                // Enlisting the command in rtrn is needed because SqlClient rejects a command
                // without a transaction on a connection whose local transaction is still pending.
                objSQLCmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)objSQLCmd.ExecuteScalar();
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Updates one row through spUpdateP46ExPatDeclaration on a private connection. It returns
        /// false when the procedure reports no rows changed, for example when the row's key is not
        /// in the table.
        /// </summary>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intRowAffected = 0;
            clsDALP46ExPatDeclarationParameter objSQLParameter = new clsDALP46ExPatDeclarationParameter();

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spUpdateP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                // The Update flag makes the helper build the parameter set for the update
                // procedure rather than for the insert.
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    intRowAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Runs the update inside the caller's transaction without opening, closing or committing
        /// anything. A false return leaves the transaction as it is, so the caller must decide
        /// whether to roll back.
        /// </summary>
        public bool UpdateRow(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            int intRowAffected = 0;
            clsDALP46ExPatDeclarationParameter objSQLParameter = new clsDALP46ExPatDeclarationParameter();

            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spUpdateP46ExPatDeclaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46ExPatDeclaration, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = rcnn;
                objSQLCmd.Transaction = rtrn;
                // Exactly 0 rows gives false. Any other count, including -1 from a procedure that
                // suppresses counts, leaves the result true.
                intRowAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        public bool SelectByFKEmployee(int vintFK,
            ref dstP46ExPatDeclaration.tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spSelectByFKForP46ExPatDeclarationByEmployee";
                objSQLCmd.CommandText = strSQLCmd;
                // The foreign key is sent as SQL int and bound by name to the procedure's @lngFK
                // parameter.
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    rdtP46ExPatDeclaration.Load(objSQLCmd.ExecuteReader());
                    if (rdtP46ExPatDeclaration.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row linked to one employee key. For example, 2 matching rows give 2
        /// affected and true, and none gives 0 and false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spDeleteByFKForP46ExPatDeclarationByEmployee";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                try
                {
                    // The finally that follows closes the connection even if the delete throws,
                    // before the exception is rethrown.
                    intRowAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    objSQLCnn.Close();
                }
            }
            catch (SqlException objSQLE)
            {
                blnSuccess = false;
                throw objSQLE;
            }
            catch (Exception objE)
            {
                blnSuccess = false;
                throw objE;
            }
            return blnSuccess;
        }
    }
}
