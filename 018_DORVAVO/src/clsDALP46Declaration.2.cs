/*
 * Reads and writes P46 declaration rows in SQL Server by calling one named stored procedure per
 * method. Each public method builds a new SqlCommand of type StoredProcedure and, except for the
 * transactional overloads, gets a connection string from clsConnection, opens its own
 * SqlConnection, runs the call and closes it. Read methods fill a typed tblP46DeclarationDataTable
 * that the caller passes by ref. Write methods take a typed row and let
 * clsDALP46DeclarationParameter.SetParameter add its values, with an Insert or Update flag. The
 * InsertRow and UpdateRow overloads that take rcnn and rtrn use the caller's open connection and
 * transaction, so several writes can commit or roll back together. Database and other errors come
 * back to the caller as exceptions, and a false return covers only the cases listed on each
 * method.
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
    /// The class has no fields, so an instance keeps nothing between calls and the methods can be
    /// called in any order. A false return comes from an empty table after a read, from zero rows
    /// affected by a write, or from a false returned by the connection-string lookup.
    /// </summary>
    public class clsDALP46Declaration
    {
        public bool SelectRow(int vintPK,
            ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";

            try
            {
                clsConnection objconn = new clsConnection();
                // blnSuccess takes the lookup's result, but the method goes on either way. A false
                // stored here is never set back to true, so it becomes the return value even if
                // the query returns rows.
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spSelect1P46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                // The key is sent as SQL int. Because the command type is StoredProcedure,
                // SqlClient matches it to the procedure's parameter by name.
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                // DataTable.Load reads the reader's first result set. If the typed table has a
                // primary key, an incoming row with the same key is merged into the existing row
                // instead of being added a second time.
                rdtP46Declaration.Load(objSQLCmd.ExecuteReader());
                if (rdtP46Declaration.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                // Closes the connection once the rows are in the table. When pooling is on, this
                // returns the connection to the pool.
                objSQLCnn.Close();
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
        /// Loads every row that spSelectAllP46Declaration returns into the caller's table. With an
        /// empty table passed in, a false return means the procedure returned no rows.
        /// </summary>
        public bool SelectRows(ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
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
                strSQLCmd = "spSelectAllP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                rdtP46Declaration.Load(objSQLCmd.ExecuteReader());
                if (rdtP46Declaration.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
        /// Deletes one row by key through spDelete1P46Declaration and reports the outcome from the
        /// affected-row count. For example, a key with no matching row gives 0 and a false return.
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
                strSQLCmd = "spDelete1P46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                // ExecuteNonQuery returns the row count the procedure reports. If the procedure
                // turns row counts off, the call returns -1, which is not 0 and therefore counts
                // as success here.
                intRowAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
        /// Runs spDeleteAllP46Declaration with no parameters. It returns false when the procedure
        /// reports 0 rows affected, as happens when the table is already empty.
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
                strSQLCmd = "spDeleteAllP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                intRowAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
        /// Inserts one typed row on its own connection and returns the new key through
        /// rintPKRowJustInserted. The bool result reflects only the connection-string lookup,
        /// because any failure of the insert itself is thrown.
        /// </summary>
        public bool InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration,
            ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            clsDALP46DeclarationParameter objSQLParameter = new clsDALP46DeclarationParameter();

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spInsertP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                // The command goes by ref together with the Insert flag, so the helper can fill it
                // with the insert's parameter set from vdrP46Declaration.
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46Declaration, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                // ExecuteScalar returns the first column of the first row that the procedure
                // selects. The unboxing cast needs that value to be an SQL int: a null or a
                // non-int value such as decimal throws, and rintPKRowJustInserted keeps its old
                // value.
                rintPKRowJustInserted = (int)objSQLCmd.ExecuteScalar();
                objSQLCnn.Close();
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
        /// Runs the same insert on a connection and transaction that the caller owns and never
        /// opens or closes rcnn. The caller must have opened rcnn and started rtrn on it, and the
        /// caller commits or rolls back. This overload returns true whenever it returns at all.
        /// </summary>
        public bool InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            clsDALP46DeclarationParameter objSQLParameter = new clsDALP46DeclarationParameter();

            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spInsertP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46Declaration, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = rcnn;
                // Setting the Transaction is required: SqlClient will not run a command on a
                // connection with a pending local transaction unless the command is enlisted in
                // that transaction.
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
        /// Updates one row through spUpdateP46Declaration on its own connection. It returns false
        /// when the procedure reports 0 rows, as when the row's key matches nothing in the table.
        /// </summary>
        public bool UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            string strConnection = "";
            int intRowAffected = 0;
            clsDALP46DeclarationParameter objSQLParameter = new clsDALP46DeclarationParameter();

            try
            {
                clsConnection objconn = new clsConnection();
                blnSuccess = objconn.GetConnectionString(ref strConnection);
                SqlConnection objSQLCnn = new SqlConnection(strConnection);
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spUpdateP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                // The Update flag lets the helper build the update procedure's parameter set
                // instead of the insert's.
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46Declaration, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                intRowAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
        /// Runs the same update inside the caller's transaction. A false return rolls nothing back,
        /// so the caller decides whether 0 rows affected should abort the whole transaction.
        /// </summary>
        public bool UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLCmd = "";
            int intRowAffected = 0;
            clsDALP46DeclarationParameter objSQLParameter = new clsDALP46DeclarationParameter();

            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = CommandType.StoredProcedure;
                strSQLCmd = "spUpdateP46Declaration";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLParameter.SetParameter(ref objSQLCmd, vdrP46Declaration, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = rcnn;
                objSQLCmd.Transaction = rtrn;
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
            ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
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
                strSQLCmd = "spSelectByFKForP46DeclarationByEmployee";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                rdtP46Declaration.Load(objSQLCmd.ExecuteReader());
                if (rdtP46Declaration.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
        /// Deletes every row linked to one employee key. An employee with no declarations gives 0
        /// affected and a false return, while 3 matching rows give 3 and true.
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
                strSQLCmd = "spDeleteByFKForP46DeclarationByEmployee";
                objSQLCmd.CommandText = strSQLCmd;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCnn;
                objSQLCnn.Open();
                // Only an exact count of 0 returns false, so a procedure that suppresses row
                // counts (-1) is treated as success.
                intRowAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQLCnn.Close();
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
