/*
 * Runs the stored procedures for the tblLUActivityGroup table: select one or all rows, delete one
 * or all rows, insert and update. Most methods get a connection string from clsConnection, open
 * their own SqlConnection, run one command and close the connection in a finally block. The
 * InsertRow and UpdateRow overloads that take a connection and a transaction run on the caller's
 * connection inside the caller's transaction and leave both open. Insert and update fill their
 * parameters through clsDALLUActivityGroupParameter.SetParameter with the matching operation kind.
 * The select, delete and update methods return false when nothing was read or affected, and every
 * method rethrows exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;


namespace DORVAVO
{
    /// <summary>
    /// Summary description for clsDALLUActivityGroup.
    /// </summary>
    public class clsDALLUActivityGroup
    {
        public clsDALLUActivityGroup()
        {
        }

        /// <summary>
        /// Loads the row whose key is vintPK into rdtLUActivityGroup through
        /// spSelect1LUActivityGroup. It returns false when the table holds no rows afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            try
            {
                clsConnection clsConn = new clsConnection();

                // The result of GetConnectionString goes into blnOk and is never set back to true.
                // A false here is therefore returned even if the query below succeeds, and
                // execution continues with whatever strConn holds.
                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spSelect1LUActivityGroup";
                cmd.CommandText = strDBName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                // Open sits outside the inner try, so if it throws there is nothing to close and
                // the exception goes straight to the outer handlers.
                cnn.Open();
                try
                {
                    // DataTable.Load adds the reader's rows to whatever the table already holds,
                    // merging rows whose primary key matches. The count check below therefore
                    // counts earlier rows too: a table that already had rows returns true even
                    // when vintPK matched nothing.
                    rdtLUActivityGroup.Load(cmd.ExecuteReader());

                    //if no rows selected return false to caller
                    if (rdtLUActivityGroup.Rows.Count == 0)
                    {
                        blnOk = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection whether Load succeeds or throws.
                    cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Same flow as SelectRow, but runs spSelectAllLUActivityGroup with no parameters. An empty
        /// lookup table, with nothing already loaded into rdtLUActivityGroup, gives false.
        /// </summary>
        public bool SelectRows(ref dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            try
            {
                clsConnection clsConn = new clsConnection();

                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spSelectAllLUActivityGroup";
                cmd.CommandText = strDBName;

                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtLUActivityGroup.Load(cmd.ExecuteReader());

                    //if no rows selected return false to caller
                    if (rdtLUActivityGroup.Rows.Count == 0)
                    {
                        blnOk = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Deletes the row with key vintPK through spDelete1LUActivityGroup and returns false when
        /// no row was affected.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            int intNumOfRowsAffected = 0;
            try
            {
                clsConnection clsConn = new clsConnection();

                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spDelete1LUActivityGroup";
                cmd.CommandText = strDBName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    intNumOfRowsAffected = cmd.ExecuteNonQuery();
                    // Only exactly 0 counts as failure. If the procedure reports no row count,
                    // ExecuteNonQuery returns -1 and the method returns true; a count above 1 also
                    // returns true.
                    if (intNumOfRowsAffected == 0)
                    {
                        blnOk = false;//should delete 1 row
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Deletes every row through spDeleteAllLUActivityGroup. Running it on an already empty
        /// table affects 0 rows and so returns false, even though no error occurred.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            int intNumOfRowsAffected = 0;
            try
            {
                clsConnection clsConn = new clsConnection();

                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spDeleteAllLUActivityGroup";
                cmd.CommandText = strDBName;

                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    intNumOfRowsAffected = cmd.ExecuteNonQuery();
                    if (intNumOfRowsAffected == 0)
                    {
                        blnOk = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Inserts one row on its own connection and writes the new key to rintPKRowJustInserted.
        /// Unlike the delete and update methods it checks no row count, so success is judged only
        /// by the absence of an exception.
        /// </summary>
        public bool InsertRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup,
            ref int rintPKRowJustInserted)
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            clsDALLUActivityGroupParameter clsParam = new clsDALLUActivityGroupParameter();
            try
            {
                clsConnection clsConn = new clsConnection();

                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spInsertLUActivityGroup";
                cmd.CommandText = strDBName;

                // SetParameter is called with Insert, so the command gets no @lngPK. Its boolean
                // result is not read, since SetParameter returns true whenever it does not throw.
                clsParam.SetParameter(ref cmd, vdrLUActivityGroup, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    // The cast unboxes the first column of the first row and succeeds only if that
                    // value is an Int32. A null result or a decimal value throws, and the
                    // exception reaches the caller with rintPKRowJustInserted unchanged.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
                }

            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Transactional overload: the caller owns rcnn and rtrn. The caller must open the
        /// connection and begin the transaction first, and must commit or roll back afterwards;
        /// this method neither opens nor closes anything.
        /// </summary>
        public bool InsertRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup,
            ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOk = true;
            string strDBName = "";
            clsDALLUActivityGroupParameter clsParam = new clsDALLUActivityGroupParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spInsertLUActivityGroup";
                cmd.CommandText = strDBName;

                clsParam.SetParameter(ref cmd, vdrLUActivityGroup, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is set to that transaction, so this
                // assignment is required.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        public bool UpdateRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup)
        {
            bool blnOk = true;
            string strDBName = "";
            string strConn = "";
            int intNumOfRowsAffected = 0;
            clsDALLUActivityGroupParameter clsParam = new clsDALLUActivityGroupParameter();
            try
            {
                clsConnection clsConn = new clsConnection();

                blnOk = clsConn.GetConnectionString(ref strConn);

                SqlConnection cnn =
                    new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spUpdateLUActivityGroup";
                cmd.CommandText = strDBName;

                clsParam.SetParameter(ref cmd, vdrLUActivityGroup, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                try
                {
                    intNumOfRowsAffected = cmd.ExecuteNonQuery();
                    if (intNumOfRowsAffected == 0)
                    {
                        blnOk = false;//should update 1 row
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }

        /// <summary>
        /// Runs the update on the caller's connection and transaction. A 0-row result returns false
        /// but rolls nothing back, so the caller decides whether to abort the transaction.
        /// </summary>
        public bool UpdateRow(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOk = true;
            string strDBName = "";
            int intNumOfRowsAffected = 0;
            clsDALLUActivityGroupParameter clsParam = new clsDALLUActivityGroupParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strDBName = "spUpdateLUActivityGroup";
                cmd.CommandText = strDBName;

                clsParam.SetParameter(ref cmd, vdrLUActivityGroup, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intNumOfRowsAffected = cmd.ExecuteNonQuery();
                if (intNumOfRowsAffected == 0)
                {
                    blnOk = false;//should update 1 row
                }
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }
            return blnOk;
        }
    }
}
