/*
 * Reads and writes one lookup table through its stored procedures, one method per procedure. Each
 * method gets a connection string from clsConnection, opens its own SqlConnection and runs a
 * single StoredProcedure command. It closes the connection in a finally block, so the connection
 * is closed even when execution or loading throws. The two overloads that take a connection and a
 * transaction run on the caller's open connection and leave its lifetime to the caller. False
 * marks no rows found or affected, or a false connection-string lookup; exceptions are rethrown.
 */
using System;
using System.Data.SqlClient;
using System.Data;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALLUBenefitInKind
    {
        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table. Returns false when the table is
        /// empty afterwards or the connection-string lookup returned false. Because Load adds to
        /// existing rows, a table that already had rows gives true even when the key matches
        /// nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstLUBenefitInKind.tblLUBenefitInKindDataTable rdtLUBenefitInKind)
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

                strSQL = "spSelect1LUBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                // The inner try begins after Open, so the finally covers exactly the work done on
                // the open connection. An exception from Load passes through the finally and then
                // on to the outer catch blocks.
                try
                {
                    rdtLUBenefitInKind.Load(cmd.ExecuteReader());

                    if (rdtLUBenefitInKind.Rows.Count == 0)
                    {
                        flgSuccessful = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Fills the caller's table with every row from spSelectAllLUBenefitInKind. With no rows
        /// the result is false, the same value a false connection-string lookup gives.
        /// </summary>
        public bool SelectRows(ref dstLUBenefitInKind.tblLUBenefitInKindDataTable rdtLUBenefitInKind)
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

                strSQL = "spSelectAllLUBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                try
                {
                    rdtLUBenefitInKind.Load(cmd.ExecuteReader());

                    if (rdtLUBenefitInKind.Rows.Count == 0)
                    {
                        flgSuccessful = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Deletes the row keyed by vintPK. An affected count of 0 gives false, while -1, which
        /// ExecuteNonQuery returns when the procedure suppresses row counts, counts as success.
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

                strSQL = "spDelete1LUBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                try
                {
                    intRecordAffected = cmd.ExecuteNonQuery();

                    if (intRecordAffected == 0)
                    {
                        flgSuccessful = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Deletes every row through spDeleteAllLUBenefitInKind. An already empty table affects 0
        /// rows and returns false, which is not an error.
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

                strSQL = "spDeleteAllLUBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                try
                {
                    intRecordAffected = cmd.ExecuteNonQuery();

                    if (intRecordAffected == 0)
                    {
                        flgSuccessful = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Inserts the row on its own connection and stores the procedure's first result value in
        /// rintPKRowJustInserted. No affected-row test is made.
        /// </summary>
        public bool InsertRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind, ref int rintPKRowJustInserted)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            clsDALLUBenefitInKindParameter cls_Param = new clsDALLUBenefitInKindParameter();

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spInsertLUBenefitInKind";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrLUBenefitInKind, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();

                try
                {
                    // The unboxing throws when the value is null, DBNull or not an int; the
                    // finally still closes the connection before the exception is rethrown.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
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
        /// Runs the insert on rcnn inside rtrn, which the caller must already have opened and
        /// begun. The method never opens, closes, commits or rolls back, and it only reads its ref
        /// arguments.
        /// </summary>
        public bool InsertRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            clsDALLUBenefitInKindParameter cls_Param = new clsDALLUBenefitInKindParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spInsertLUBenefitInKind";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrLUBenefitInKind, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;

                // Transaction must be set while rcnn has a pending local transaction; otherwise
                // SqlClient throws InvalidOperationException at execution.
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
        /// Sends the row's values to spUpdateLUBenefitInKind in Update mode on its own connection,
        /// which the finally closes. An affected count of 0, such as when the key matches no row,
        /// returns false instead of throwing.
        /// </summary>
        public bool UpdateRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intCount = 0;
            clsDALLUBenefitInKindParameter cls_Param = new clsDALLUBenefitInKindParameter();

            try
            {
                clsConnection cls_Connection = new clsConnection();

                flgSuccessful = cls_Connection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spUpdateLUBenefitInKind";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrLUBenefitInKind, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();

                try
                {
                    intCount = cmd.ExecuteNonQuery();

                    if (intCount == 0)
                    {
                        flgSuccessful = false;
                    }
                }
                finally
                {
                    cnn.Close();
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
        /// Runs the update on the caller's open connection inside its transaction. Returns false
        /// when 0 rows are affected and leaves connection and transaction handling to the caller.
        /// </summary>
        public bool UpdateRow(dstLUBenefitInKind.tblLUBenefitInKindRow vdrLUBenefitInKind, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool flgSuccessful = true;
            string strSQL = "";
            int intRetVal = 0;
            clsDALLUBenefitInKindParameter cls_Param = new clsDALLUBenefitInKindParameter();

            try
            {
                var cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spUpdateLUBenefitInKind";

                cmd.CommandText = strSQL;

                cls_Param.SetParameter(ref (cmd), vdrLUBenefitInKind, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;

                cmd.Transaction = rtrn;

                intRetVal = cmd.ExecuteNonQuery();

                if (intRetVal == 0)
                {
                    flgSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                flgSuccessful = false;
                // Rethrows the caught exception itself with its original stack trace, so the
                // caller sees where the failure arose.
                throw;
            }
            catch (Exception)
            {
                flgSuccessful = false;
                throw;
            }

            return flgSuccessful;
        }
    }
}
