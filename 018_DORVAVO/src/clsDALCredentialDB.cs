/*
 * Reads and writes rows of the credential table through stored procedures, with one method per
 * procedure, moving data between SQL Server and the typed DataTable and DataRow classes of
 * dstCredentialDB. Most methods get a connection string from clsConnection, open their own
 * SqlConnection, run one command and close it. The overloads that take a SqlConnection and
 * SqlTransaction instead run on the caller's open connection inside the caller's transaction.
 * Insert and update hand parameter building to clsDALCredentialDBParameter with an operation flag,
 * while select and delete add their single key parameter themselves. Selects that load no rows and
 * deletes or updates that affect none return false, and errors are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, and every method builds its own SqlCommand, so calls share no state and an
    /// instance can be created per call.
    /// </summary>
    public class clsDALCredentialDB
    {
        //SELECT 	Row
        public bool SelectRow(int vintPK, ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB)
        {
            // Starts true and then takes GetConnectionString's result, so a false from that call
            // reaches the return value even when the query works; the zero-row check is the only
            // later step that lowers it on a returning path.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cnn = new clsConnection();
                // GetConnectionString fills strConn through its ref argument; its bool result is
                // stored but not tested, so the open below is attempted either way.
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                // With StoredProcedure the CommandText is a procedure name rather than SQL text,
                // and each added parameter name must match one the procedure declares.
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1CredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // Load merges the reader's rows into the caller's table, matching rows by primary
                // key when the table defines one, so the passed-in table object is the real
                // output.
                rdtCredentialDB.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtCredentialDB.Rows.Count == 0)
                {
                    // The count covers the whole table, so rows the caller loaded earlier keep the
                    // result true even when the procedure returns none; with an empty table and
                    // key 42 not found, the method returns false without throwing.
                    bolSuccess = false;
                }

                // Reached only when nothing above throws.
                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                // Errors from opening, executing or loading are rethrown after the flag is set, so
                // callers see database failures as exceptions and never as a false result.
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //SELECT 	Rows
        public bool SelectRows(ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB)
        {
            // Same steps as SelectRow but with no parameter; a table still empty after the load
            // gives false, which means no rows rather than an error.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllCredentialDB";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                rdtCredentialDB.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtCredentialDB.Rows.Count == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //DELETE 	Row
        public bool DeleteRow(int vintPK)
        {
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            // Holds the count from ExecuteNonQuery and stays 0 only if the call reports no changed
            // rows.
            int intRowsAffected = 0;
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1CredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // ExecuteNonQuery returns the number of rows changed, or -1 when the procedure
                // reports no counts (as under SET NOCOUNT ON); only exactly 0 lowers the result,
                // so -1 still returns true.
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    // Deleting key 42 when no such row exists affects 0 rows and returns false
                    // rather than throwing.
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //DELETE 	Rows
        public bool DeleteRows()
        {
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllCredentialDB";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // On an already empty table 0 rows are affected and the method returns false,
                // while a run that deletes 3 rows returns true.
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //INSERT  Row
        public bool InsertRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted)
        {
            // No row-count check follows in this method, so the returned value reflects only
            // GetConnectionString once the insert succeeds.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            // Builds the command's parameters from the row; the Insert flag selects the insert
            // parameter set.
            clsDALCredentialDBParameter clsParameter = new clsDALCredentialDBParameter();
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertCredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrCredentialDB, clsEnum.enmSQLOperation.Insert);

                cmdSQL.Connection = connSQL;

                connSQL.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // taken as the new key; it must be a boxed int, otherwise the cast throws and the
                // catch rethrows.
                rintPKRowJustInserted = (int)cmdSQL.ExecuteScalar();
                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //INSERT  Row
        public bool InsertRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Runs on the caller's connection and transaction, which must already be open and
            // begun; this overload neither opens, closes, commits nor rolls back, so those steps
            // stay with the caller.
            bool bolSuccess = true;
            string strSQL = "";
            clsDALCredentialDBParameter clsParameter = new clsDALCredentialDBParameter();
            try
            {
                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertCredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrCredentialDB, clsEnum.enmSQLOperation.Insert);

                cmdSQL.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is set to it, so this line is
                // required for the call to work.
                cmdSQL.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmdSQL.ExecuteScalar();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //UPDATE  Row
        public bool UpdateRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB)
        {
            // Same steps as the insert, but success also needs at least one affected row.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALCredentialDBParameter clsParameter = new clsDALCredentialDBParameter();
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateCredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrCredentialDB, clsEnum.enmSQLOperation.Update);

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // An update whose key matches no row affects 0 rows and returns false, leaving the
                // caller to treat it as not found.
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //UPDATE  Row
        public bool UpdateRow(dstCredentialDB.tblCredentialDBRow vdrCredentialDB, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow; it adds the zero-row check but leaves connection
            // and transaction state to the caller.
            bool bolSuccess = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALCredentialDBParameter clsParameter = new clsDALCredentialDBParameter();
            try
            {
                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateCredentialDB";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrCredentialDB, clsEnum.enmSQLOperation.Update);

                cmdSQL.Connection = rcnn;
                cmdSQL.Transaction = rtrn;
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    bolSuccess = false;
                }

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //SELECT   ByFK
        public bool SelectByFKAccount(int vintFK, ref dstCredentialDB.tblCredentialDBDataTable rdtCredentialDB)
        {
            // Selects every row whose foreign key equals vintFK; key 7 with no matching rows in an
            // empty table gives false.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForCredentialDBByAccount";

                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // The procedure receives the key as @lngFK, not @lngPK, so the parameter name must
                // stay in step with the procedure.
                rdtCredentialDB.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtCredentialDB.Rows.Count == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //DELETE  ByFK
        public bool DeleteByFKAccount(int vintFK)
        {
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cnn = new clsConnection();
                //  Connection
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);
                //  Command
                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;
                //  FK StoredProcedure
                strSQL = "spDeleteByFKForCredentialDBByAccount";
                cmdSQL.CommandText = strSQL;
                //  Add input parameters
                cmdSQL.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // Deleting by foreign key may remove many rows; any count above 0, or -1, returns
                // true.
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }
    }
}
