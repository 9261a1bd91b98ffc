/*
 * Wraps the LUVPDBName stored procedures: look rows up by name, read by key or all, delete by key
 * or all, and insert or update a row. Methods without a connection argument open their own from
 * clsConnection's string and close it in a finally block, so it closes even when execution or
 * loading throws. The insert and update overloads taking a connection and transaction use the
 * caller's open connection and never close it. Row values reach insert and update commands through
 * clsDALLUVPDBNameParameter. Empty results or zero affected rows give false, and exceptions are
 * rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALLUVPDBName
    {

     
        #region SelectPK

        /// <summary>
        /// Looks rows up by name rather than by key, loading whatever the procedure returns into
        /// the caller's table; false means the table is empty afterwards.
        /// </summary>
        public bool SelectPKFromLUVPDBName(
            ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName, string vstrVPDBName)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection lobjConn = new clsConnection();
                // The connection-string result becomes the starting return value and is only ever
                // lowered afterwards, so a false from it is returned even if the lookup finds
                // rows.
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The square brackets quote the procedure name as a T-SQL identifier; SQL Server
                // resolves it the same as without them.
                strStoredProcedureName = "[spxSelectLUVPDBNameFromVPDBName]";

                cmd.CommandText = strStoredProcedureName;

                // named parameter 
                cmd.Parameters.Add("@strVPDBName", SqlDbType.NVarChar).Value = vstrVPDBName;

                cmd.Connection = cnn;

                cnn.Open();
                // The inner try/finally closes the connection even if ExecuteReader or Load
                // throws, and the outer handlers then rethrow.
                try
                {
                    // Load appends to rows already in the table, so a reused table keeps earlier
                    // results and the emptiness test counts them too.
                    rdtLUVPDBName.Load(cmd.ExecuteReader());
                    if (rdtLUVPDBName.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                // Rethrowing means the false set here never reaches the caller; failures arrive as
                // exceptions.
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion

        #region Select

        /// <summary>
        /// Reads one row by key into the caller's table; false when nothing is there after loading,
        /// for example key 42 with no stored row.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1LUVPDBName";

                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    rdtLUVPDBName.Load(cmd.ExecuteReader());

                    if (rdtLUVPDBName.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads every row through the select-all procedure; an empty table gives false.
        /// </summary>
        public bool SelectRows(
            ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    rdtLUVPDBName.Load(cmd.ExecuteReader());
                    if (rdtLUVPDBName.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }



        #endregion

        #region Delete

        /// <summary>
        /// Deletes by key; false when the procedure reports 0 rows affected. If the procedure sets
        /// NOCOUNT on, ExecuteNonQuery returns -1 and the result is true whether or not a row
        /// existed.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1LUVPDBName";

                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Removes all rows. An already empty table reports 0 rows affected and so false, which
        /// does not mean the call threw.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion

        #region Insert

        /// <summary>
        /// Inserts on a private connection. The procedure must return the new key as an int in the
        /// first cell of its first result set, or the cast throws, and the finally still closes the
        /// connection.
        /// </summary>
        public bool InsertRow(
                    dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName
                    , ref int rintPKRowJustInserted
                    )
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            // The helper is created outside the try, so a failure in its constructor skips the
            // handlers below.
            clsDALLUVPDBNameParameter lobjDALParams = new clsDALLUVPDBNameParameter();


            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                // Parameters are added before the connection is attached and opened, so the
                // connection is open only for the call itself.
                lobjDALParams.SetParameter(
                    ref cmd,
                    vdrLUVPDBName, clsEnum.enmSQLOperation.Insert
                    );

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same insert on the caller's connection and transaction. rcnn must already be open, and
        /// the new row stays uncommitted until the caller commits rtrn. There is no close here,
        /// since the caller owns the connection.
        /// </summary>
        public bool InsertRow(
                    dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName
                    , ref int rintPKRowJustInserted
                    , ref SqlConnection rcnn
                    , ref SqlTransaction rtrn
                    )
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";

            clsDALLUVPDBNameParameter lobjDALParams = new clsDALLUVPDBNameParameter();


            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                lobjDALParams.SetParameter(
                    ref cmd,
                    vdrLUVPDBName, clsEnum.enmSQLOperation.Insert
                    );
                cmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending transaction to carry
                // that transaction, otherwise ExecuteScalar throws.
                cmd.Transaction = rtrn;

                // If the procedure selects no row, ExecuteScalar returns null and unboxing that to
                // int throws.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion

        #region Update

        /// <summary>
        /// Updates a stored row from the given row's values, using the parameter helper in Update
        /// mode. Zero rows affected, for example when no stored row matches, returns false.
        /// </summary>
        public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;

            clsDALLUVPDBNameParameter lobjDALParams = new clsDALLUVPDBNameParameter();

            try
            {
                clsConnection lobjConn = new clsConnection();
                blnSuccess = lobjConn.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                lobjDALParams.SetParameter(
                    ref cmd,
                    vdrLUVPDBName, clsEnum.enmSQLOperation.Update
                    );

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // With NOCOUNT off, one matched row gives 1 and true, while an unmatched key
                    // gives 0 and false.
                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional twin of UpdateRow, with the same parameters and zero-rows rule, run on the
        /// caller's open connection inside rtrn, which the caller commits or rolls back and later
        /// closes.
        /// </summary>
        public bool UpdateRow(
            dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn
            )
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            int intRowsAffected = 0;


            clsDALLUVPDBNameParameter lobjDALParams = new clsDALLUVPDBNameParameter();


            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUVPDBName";
                cmd.CommandText = strStoredProcedureName;

                lobjDALParams.SetParameter(
                    ref cmd,
                    vdrLUVPDBName, clsEnum.enmSQLOperation.Update
                    );
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                // Zero affected rows returns false but does not roll back the caller's
                // transaction; what to do with rtrn is left to the caller.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }
        #endregion
    }
}
