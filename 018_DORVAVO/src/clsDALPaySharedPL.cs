/*
 * Runs stored procedures that select, insert, update and delete rows of the typed tblPaySharedPL
 * table, either by primary key, across the whole table, or by one of two foreign keys. Most
 * methods get a connection string from clsConnection, open their own SqlConnection, run one
 * SqlCommand and close the connection in a finally block. The InsertRow and UpdateRow overloads
 * that take rcnn and rtrn instead run on a connection and transaction the caller has already
 * opened, and leave both open. Each method returns false when nothing was read or affected, and
 * rethrows any exception to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so calls share no state and an instance can be created just for one call.
    /// </summary>
    public class clsDALPaySharedPL
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table through spSelect1PaySharedPL;
        /// true means the connection string was obtained and the table holds at least one row after
        /// the load.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection DataConn = new clsConnection();
                // The result seeds blnSuccess and later steps only ever set it to false, so a
                // false here is still returned even when the query itself finds rows.
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1PaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // The command is bound to the new connection before Open, so ExecuteReader runs on
                // this connection.
                cmmd.Connection = cnn;

                // open and select
                try
                {
                    cnn.Open();

                    // DataTable.Load adds the reader's rows to whatever the table already holds,
                    // so the count test below counts earlier rows too: a table passed in with 3
                    // rows and a key that matches nothing still returns true.
                    rdtPaySharedPL.Load(cmmd.ExecuteReader());
                    // An empty result is reported as false rather than as an exception, so callers
                    // must check the return value to tell "not found" from success.
                    if (rdtPaySharedPL.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    // Runs whether Open, ExecuteReader or Load succeeds or throws, so this
                    // method's connection is closed on every path.
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                // The exception goes on to the caller, so a false return only ever means an empty
                // result or a false connection-string result, never a database error.
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads every row returned by spSelectAllPaySharedPL into the caller's table; an empty
        /// table in the database gives false with no exception.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectAllPaySharedPL";
                cmmd.CommandText = strProcName;

                cmmd.Connection = cnn;

                // open and select
                try
                {
                    cnn.Open();

                    // As in SelectRow, rows are added to existing contents, so rows already in the
                    // table also make the count non-zero.
                    rdtPaySharedPL.Load(cmmd.ExecuteReader());
                    if (rdtPaySharedPL.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the row with key vintPK through spDelete1PaySharedPL; a key that matches no row
        /// gives false rather than an exception.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            int intNoOfRecordSaved = 0;

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDelete1PaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmmd.Connection = cnn;

                // open and delete
                try
                {
                    cnn.Open();

                    // ExecuteNonQuery returns the number of rows the procedure reports as
                    // affected; only 0 is treated as failure, so a count of -1 (reported when row
                    // counting is off) still returns true.
                    intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                    if (intNoOfRecordSaved == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row through spDeleteAllPaySharedPL and takes no parameters; calling it
        /// when the table is already empty returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            int intNoOfRecordSaved = 0;

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllPaySharedPL";
                cmmd.CommandText = strProcName;

                cmmd.Connection = cnn;

                // open and delete
                try
                {
                    cnn.Open();

                    // With 5 rows present the count is 5 and the method returns true; with none it
                    // is 0 and it returns false.
                    intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                    if (intNoOfRecordSaved == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Inserts one row through spInsertPaySharedPL on its own connection and writes the new key
        /// into rintPKRowJustInserted, taken from the first column of the first row the procedure
        /// returns.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            // Created outside the try so it exists before any connection work starts; SetParameter
            // fills the command's parameters from the row, told by the Insert operation which set
            // to build.
            clsDALPaySharedPLParameter DataParam = new clsDALPaySharedPLParameter();

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertPaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                DataParam.SetParameter(ref cmmd, vdrPaySharedPL, clsEnum.enmSQLOperation.Insert);

                cmmd.Connection = cnn;

                // open and insert
                try
                {
                    // The scalar is cast straight to int: no result row makes the cast throw
                    // NullReferenceException, and a DBNull or non-int value throws
                    // InvalidCastException; both reach the caller through the catch blocks, and
                    // rintPKRowJustInserted is then left unchanged.
                    cnn.Open();

                    // Return new ID
                    rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // Insert success is not tested against a row count; true here means the connection
            // string was obtained and ExecuteScalar returned a value that converted to int.
            return blnSuccess;
        }

        /// <summary>
        /// Same insert as the overload above, but on the caller's connection and transaction; it
        /// neither opens nor closes rcnn, so rcnn must already be open and committing or rolling
        /// back rtrn is up to the caller.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strProcName = "";
            clsDALPaySharedPLParameter DataParam = new clsDALPaySharedPLParameter();

            try
            {
                // Use opened sql connection [rcnn] and sql transaction [rtrn]
                // -----------------------------------------------------------
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spInsertPaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                DataParam.SetParameter(ref cmmd, vdrPaySharedPL, clsEnum.enmSQLOperation.Insert);

                cmmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending transaction to carry
                // that transaction, so rtrn must be the one begun on rcnn or ExecuteScalar throws.
                cmmd.Transaction = rtrn;

                // The same cast rules as the other overload apply; an exception here leaves the
                // transaction open for the caller to roll back.
                rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // Returns true on every path that does not throw, since nothing here sets the flag to
            // false without rethrowing.
            return blnSuccess;
        }

        //' Update - Supply entire row [ vdrPaySharedPL ] to the method
        public bool UpdateRow(Datasets.Standard.dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL)
        {
            // Updates the stored row matching the supplied row through spUpdatePaySharedPL on its
            // own connection; which row is matched depends on the parameters SetParameter builds
            // for the Update operation.
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            int intNoOfRecordSaved = 0;
            clsDALPaySharedPLParameter DataParam = new clsDALPaySharedPLParameter();

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdatePaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                DataParam.SetParameter(ref cmmd, vdrPaySharedPL, clsEnum.enmSQLOperation.Update);

                cmmd.Connection = cnn;

                // open and update
                try
                {
                    cnn.Open();

                    // A count of 0, such as when no stored row matches, makes the method return
                    // false with no exception.
                    intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                    if (intNoOfRecordSaved == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    // Closes this method's own connection on both the success and the failure
                    // path.
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: it runs on rcnn within rtrn and leaves both open for
        /// the caller.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strProcName = "";
            int intNoOfRecordSaved = 0;
            clsDALPaySharedPLParameter DataParam = new clsDALPaySharedPLParameter();

            try
            {
                // Use opened sql connection [rcnn] and sql transaction [rtrn]
                // -----------------------------------------------------------
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdatePaySharedPL";
                cmmd.CommandText = strProcName;

                // Define params
                DataParam.SetParameter(ref cmmd, vdrPaySharedPL, clsEnum.enmSQLOperation.Update);

                cmmd.Connection = rcnn;
                cmmd.Transaction = rtrn;

                // A zero count returns false but does not roll back rtrn; the caller decides
                // whether to commit or roll back the rest of the work.
                intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                if (intNoOfRecordSaved == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        //' FK

        public bool SelectByFKPay(int vintFK, ref Datasets.Standard.dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // Loads into the caller's table the rows that spSelectByFKForPaySharedPLByPay returns
            // for vintFK, and returns false when the table is still empty after the load.
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForPaySharedPLByPay";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;

                // open and select
                try
                {
                    cnn.Open();

                    // Rows for this key are added to any rows the table already holds, so calling
                    // it twice with two keys gathers both sets in one table.
                    rdtPaySharedPL.Load(cmmd.ExecuteReader());
                    if (rdtPaySharedPL.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        public bool SelectByFKPartnerDetails(int vintFK, ref Datasets.Standard.dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // Same select pattern as SelectByFKPay, but for the second foreign key through
            // spSelectByFKForPaySharedPLByPartnerDetails.
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForPaySharedPLByPartnerDetails";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;

                // open and select
                try
                {
                    cnn.Open();

                    // The count covers earlier rows too, so true does not prove this key matched
                    // anything when the table was passed in non-empty.
                    rdtPaySharedPL.Load(cmmd.ExecuteReader());
                    if (rdtPaySharedPL.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        public bool DeleteByFKPay(int vintFK)
        {
            // Deletes the rows tied to vintFK through spDeleteByFKForPaySharedPLByPay; one key can
            // remove several rows, and no match gives false.
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            int intNoOfRecordSaved = 0;

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForPaySharedPLByPay";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;

                // open and delete
                try
                {
                    cnn.Open();

                    // With 3 linked rows the count is 3 and the result is true; a key with no rows
                    // gives 0 and false.
                    intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                    if (intNoOfRecordSaved == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


            return blnSuccess;
        }

        public bool DeleteByFKPartnerDetails(int vintFK)
        {
            // Same delete pattern as DeleteByFKPay, but for the second foreign key through
            // spDeleteByFKForPaySharedPLByPartnerDetails, on its own connection.
            bool blnSuccess = true;
            string strProcName = "";
            string strConn = "";
            int intNoOfRecordSaved = 0;

            try
            {
                clsConnection DataConn = new clsConnection();
                blnSuccess = DataConn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmmd = new SqlCommand();

                cmmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteByFKForPaySharedPLByPartnerDetails";
                cmmd.CommandText = strProcName;

                // Define params
                cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;

                // open and delete
                try
                {
                    cnn.Open();

                    // Only an affected count of exactly 0 sets the result to false.
                    intNoOfRecordSaved = cmmd.ExecuteNonQuery();
                    if (intNoOfRecordSaved == 0)
                    {
                        blnSuccess = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


            // Reaches here only when nothing threw, so the value reflects the connection-string
            // result and the affected-row count alone.
            return blnSuccess;
        }
    }
}
