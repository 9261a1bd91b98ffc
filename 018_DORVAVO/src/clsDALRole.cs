/*
 * Runs the role stored procedures against SQL Server. It selects one or all rows into a typed role
 * table, deletes one or all rows, and inserts or updates a single row. The self-contained methods
 * each get a connection string from clsConnection, open their own SqlConnection, run one command
 * and close the connection in finally, so no connection outlives a call. The overloads that take
 * rcnn and rtrn run on a connection and transaction the caller has already opened and begun, and
 * leave commit, rollback and closing to the caller. Insert and update hand parameter filling to
 * clsDALRoleParameter.SetParameter, passing Insert or Update.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    #region Declarations - DataAccessLayer - Role
    public class clsDALRole
    {
        #region Methods - DataAccessLayer - Role - Select
        /// <summary>
        /// Loads the row whose key is vintPK into rdtRole and returns false if the table then has
        /// no rows. DataTable.Load merges into any rows already present, so if the caller passes a
        /// non-empty table, the count includes those rows and an unknown key can still return true.
        /// </summary>
        public Boolean SelectRow(Int32 vintPK, ref dstRole.tblRoleDataTable rdtRole)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";

            try
            {
                clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1Role";

                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
          
                cmd.Connection = cnn;

                cnn.Open();

                rdtRole.Load(cmd.ExecuteReader());

                // An empty table after loading is reported as false, not as an exception.
                if (rdtRole.Rows.Count == 0)
                {
                    blnResult = false;
                }

                // Closing here and again in finally does no harm, because Close on a closed
                // SqlConnection does nothing. The call in finally is the one that releases the
                // connection when an exception escapes.
                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                // cnn is still null if getting the connection string or building the connection
                // threw, hence the check.
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        #endregion
        #region Methods - DataAccessLayer - Role - Select
        /// <summary>
        /// Same flow as SelectRow but without a key parameter. False means the table holds no rows
        /// after loading, for example when an empty rdtRole is passed in and the procedure returns
        /// no rows.
        /// </summary>
        public Boolean SelectRows(ref dstRole.tblRoleDataTable rdtRole)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";

            try
            {
                clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllRole";

                cmd.CommandText = strSQL;
          
                cmd.Connection = cnn;

                cnn.Open();

                rdtRole.Load(cmd.ExecuteReader());

                if (rdtRole.Rows.Count == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        #endregion
        #region Methods - DataAccessLayer - Role - Delete
        /// <summary>
        /// Deletes through spDelete1Role, and the affected-row count from ExecuteNonQuery decides
        /// the result: a count of 0 returns false. If the procedure switches off row counting,
        /// ExecuteNonQuery returns -1, which this check treats as success.
        /// </summary>
        public Boolean DeleteRow(Int32 vintPK)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";
            int intRowCount = 0;

            try
            {
                 clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1Role";

                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                intRowCount = cmd.ExecuteNonQuery();

                if (intRowCount == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        #endregion
        #region Methods - DataAccessLayer - Role - Delete
        /// <summary>
        /// Runs spDeleteAllRole with no parameters. If it affects no rows, as it could on an
        /// already empty table, the count is 0 and the method returns false even though nothing
        /// threw.
        /// </summary>
        public Boolean DeleteRows()
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";
            int intRowCount = 0;

            try
            {
                clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllRole";

                cmd.CommandText = strSQL;
          
                cmd.Connection = cnn;

                cnn.Open();

                intRowCount = cmd.ExecuteNonQuery();

                if (intRowCount == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        #endregion
        #region Methods - DataAccessLayer - Role - Insert
        /// <summary>
        /// Inserts vdrRole on its own connection and writes the new key to rintPKRowJustInserted,
        /// taken from the first column of the first row the procedure returns. Returns true on
        /// every normal exit, because failures surface as exceptions.
        /// </summary>
        public Boolean InsertRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";
            clsDALRoleParameter clsDALParms = new clsDALRoleParameter();

            try
            {
                clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertRole";

                cmd.CommandText = strSQL;
       
                // Parameters must be on the command before it runs. SetParameter receives Insert
                // here, while UpdateRow passes Update.
                clsDALParms.SetParameter(ref cmd, vdrRole, clsEnum.enmSQLOperation.Insert);
          
                cmd.Connection = cnn;

                cnn.Open();

                // The cast needs a boxed Int32. If the procedure returns no rows, ExecuteScalar
                // gives null and the unboxing throws NullReferenceException; DBNull or another
                // numeric type throws InvalidCastException. In either case rintPKRowJustInserted
                // keeps its previous value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        /// <summary>
        /// Transactional insert: rcnn must already be open and rtrn begun on it, because SqlClient
        /// refuses to run a command on a connection with a pending local transaction unless the
        /// command carries that transaction. Nothing here opens, closes, commits or rolls back, so
        /// after a failure the caller decides whether to roll back.
        /// </summary>
        public Boolean InsertRow(dstRole.tblRoleRow vdrRole, ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlCommand cmd;
            clsDALRoleParameter clsDALParms = new clsDALRoleParameter();

            try
            {
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertRole";

                cmd.CommandText = strSQL;

                clsDALParms.SetParameter(ref cmd, vdrRole, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }

            return blnResult;
        }
        #endregion
        #region Methods - DataAccessLayer - Role - Update
        /// <summary>
        /// Updates vdrRole on its own connection, with SetParameter receiving Update. The method
        /// returns false when the procedure reports a count of 0 affected rows.
        /// </summary>
        public Boolean UpdateRow(dstRole.tblRoleRow vdrRole)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlConnection cnn = null;
            SqlCommand cmd;
            String strConnString = "";
            clsDALRoleParameter clsDALParms = new clsDALRoleParameter();
            int intRowCount = 0;

            try
            {
                 clsConnection clsC = new clsConnection(); 
                blnResult = clsC.GetConnectionString(ref strConnString);

                cnn = new SqlConnection(strConnString);
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateRole";

                cmd.CommandText = strSQL;

                clsDALParms.SetParameter(ref cmd, vdrRole, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();

                intRowCount = cmd.ExecuteNonQuery();

                if (intRowCount == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnResult;
        }
        /// <summary>
        /// Same update inside the caller's transaction. Returning false on a count of 0 rolls
        /// nothing back, so the caller decides whether that result should end the transaction.
        /// </summary>
        public Boolean UpdateRow(dstRole.tblRoleRow vdrRole, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnResult = true;
            String strSQL = "";
            SqlCommand cmd;
            clsDALRoleParameter clsDALParms = new clsDALRoleParameter();
            int intRowCount = 0;

            try
            {
                cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateRole";

                cmd.CommandText = strSQL;

                clsDALParms.SetParameter(ref cmd, vdrRole, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                // Runs on rcnn without opening it, so a closed connection makes ExecuteNonQuery
                // throw InvalidOperationException.
                intRowCount = cmd.ExecuteNonQuery();

                if (intRowCount == 0)
                {
                    blnResult = false;
                }
            }
            catch (SqlException SQLExcept)
            {
                blnResult = false;
                throw SQLExcept;
            }
            catch (Exception Except)
            {
                blnResult = false;
                throw Except;
            }

            return blnResult;
        }
        #endregion
    }
    #endregion
}
