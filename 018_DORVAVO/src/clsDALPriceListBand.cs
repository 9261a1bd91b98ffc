/*
 * Reads and writes price list band rows through stored procedures, filling or consuming the typed
 * tblPriceListBand and display DataTables. Select methods load a reader into the caller's table
 * and report whether the table holds rows. Delete and update methods report whether any row was
 * affected, and inserts return the new key through a ref argument. Most methods open and close
 * their own connection. The InsertRow and UpdateRow overloads that take a connection and
 * transaction instead run on the caller's, leaving open, commit, rollback and close to the caller.
 * Exceptions are caught only to be rethrown.
 */
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so every method call stands alone. The transactional overloads share state
    /// only through the connection and transaction the caller passes in.
    /// </summary>
    public class clsDALPriceListBand
    {
        /// <summary>
        /// Loads the band with key vintPK via spSelect1PriceListBand into the caller's table. False
        /// means the table is empty afterwards, including when the key does not exist.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1PriceListBand";
                cmm.CommandText = strSQL;
                // The key is bound by name as @lngPK with type Int.
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                // Load appends to any rows already in the table, merging by primary key where one
                // is defined. Passing a non-empty table therefore mixes old and new rows.
                rdtPriceListBand.Load(cmm.ExecuteReader());
                // This is a count of the whole table after the load. A table passed in with 2 rows
                // yields true even if the procedure returned none.
                if (rdtPriceListBand.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                // Rethrowing means the caller gets the exception. The false assigned just above is
                // never returned.
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads every band from spSelectAllPriceListBand. It is false only if the table is still
        /// empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllPriceListBand";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPriceListBand.Load(cmm.ExecuteReader());
                if (rdtPriceListBand.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the single band with key vintPK. The result is decided by the affected-row
        /// count, not by a lookup.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1PriceListBand";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmm.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows affected. It returns -1 when the
                // procedure suppresses row counts.
                intRowsAffected = cmm.ExecuteNonQuery();
                // Only exactly 0 counts as failure. A count of -1 from a procedure that turns off
                // row counts therefore still returns true, and a key that matched nothing returns
                // false.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs spDeleteAllPriceListBand with no parameters. Calling it when no bands exist affects
        /// 0 rows and returns false even though nothing went wrong.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllPriceListBand";
                cmm.CommandText = strSQL;
                cmm.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmm.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one band on a connection of its own and reports the new key through
        /// rintPKRowJustInserted. The row object itself is not updated with that key.
        /// </summary>
        public bool InsertRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            // The parameter helper is created before the try block. It copies values from the row
            // into command parameters in the form the Insert operation needs.
            clsDALPriceListBandParameter objDALParameters = new clsDALPriceListBandParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPriceListBand";
                cmm.CommandText = strSQL;
                // Parameters must be attached before execution. SetParameter receives the command
                // by ref and fills it from vdrPriceListBand.
                objDALParameters.SetParameter(ref cmm, vdrPriceListBand, clsEnum.enmSQLOperation.Insert);
                cmm.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row. The (int) unboxing
                // succeeds only if that value is a boxed Int32. A null result, no rows, or another
                // numeric type throws, and the exception reaches the caller.
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Does the same insert, but on the caller's connection and transaction. The connection
        /// must already be open, and it is neither opened nor closed here. Whether the insert
        /// persists depends on the caller committing the transaction.
        /// </summary>
        public bool InsertRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            clsDALPriceListBandParameter objDALParameters = new clsDALPriceListBandParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPriceListBand";
                cmm.CommandText = strSQL;
                objDALParameters.SetParameter(ref cmm, vdrPriceListBand, clsEnum.enmSQLOperation.Insert);
                cmm.Connection = rcnn;
                // SqlCommand requires its Transaction to be the connection's pending transaction.
                // Leaving this unset while a transaction is open on rcnn makes execution throw
                // InvalidOperationException.
                cmm.Transaction = rtrn;
                // The same Int32 unboxing rule as the stand-alone insert applies. Because nothing
                // is committed here, the key returned can refer to a row that a later rollback
                // removes.
                rintPKRowJustInserted = (int)cmm.ExecuteScalar();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Updates one band from the row's values on its own connection. It returns false when no
        /// row was affected, for example when the row's key no longer exists.
        /// </summary>
        public bool UpdateRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRowsAffected = 0;
            clsDALPriceListBandParameter objDALParameters = new clsDALPriceListBandParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePriceListBand";
                cmm.CommandText = strSQL;
                // The Update operation tells the helper to build the parameter set for
                // spUpdatePriceListBand rather than the insert set.
                objDALParameters.SetParameter(ref cmm, vdrPriceListBand, clsEnum.enmSQLOperation.Update);
                cmm.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmm.ExecuteNonQuery();
                // A zero count makes the result false but raises no error. Callers must check the
                // return value to detect a missed update.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs the same update inside the caller's transaction on the caller's open connection.
        /// Commit, rollback and closing stay with the caller, who can roll back when this returns
        /// false.
        /// </summary>
        public bool UpdateRow(dstPriceListBand.tblPriceListBandRow vdrPriceListBand, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALPriceListBandParameter objDALParameters = new clsDALPriceListBandParameter();
            try
            {
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePriceListBand";
                cmm.CommandText = strSQL;
                objDALParameters.SetParameter(ref cmm, vdrPriceListBand, clsEnum.enmSQLOperation.Update);
                cmm.Connection = rcnn;
                // Binds the command to the caller's transaction. Without this, SqlCommand refuses
                // to run on a connection that has a pending transaction.
                cmm.Transaction = rtrn;
                intRowsAffected = cmm.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        public bool SelectByFK(int vintFK, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForPriceListBandByPriceList";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPriceListBand.Load(cmm.ExecuteReader());
                if (rdtPriceListBand.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every band whose foreign key matches vintFK. A price list with no bands affects
        /// 0 rows and returns false.
        /// </summary>
        public bool DeleteByFKPriceList(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForPriceListBandByPriceList";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmm.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmm.ExecuteNonQuery();
                // Any positive count, such as 4 bands removed, gives true. Only 0 gives false.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #region Extended
        /// <summary>
        /// Fills a separate display-oriented table type from
        /// spxSelectPriceListBandsForDisplayByPriceList. The columns therefore follow that
        /// procedure's result set, not tblPriceListBand.
        /// </summary>
        public bool SelectPriceListBandsForDisplayByPriceList(int vlngFKPriceList, ref dstxPriceListBandsForDisplayByPriceList.spxSelectPriceListBandsForDisplayByPriceListDataTable 
                            rdtPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPriceListBandsForDisplayByPriceList";
                cmm.CommandText = strSQL;
                // The price list key is sent as Int under @lngFKPriceList. The procedure parameter
                // must carry that exact name.
                cmm.Parameters.Add("@lngFKPriceList", SqlDbType.Int).Value = vlngFKPriceList;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPriceListBand.Load(cmm.ExecuteReader());
                if (rdtPriceListBand.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion

        #region Portal
        /// <summary>
        /// Looks up bands for a company by a price-list frequency value and a quantity, and loads
        /// the matches into a tblPriceListBand table. False means no band matched and the table was
        /// empty.
        /// </summary>
        public bool SelectPriceListBandByFrequencyAndQuantity(int vlngFKCompany, int vlngenmPriceListFrequency, double vdblQuantity, ref dstPriceListBand.tblPriceListBandDataTable rdtPriceListBand)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnString);
                SqlConnection cnn = new SqlConnection(strConnString);
                SqlCommand cmm = new SqlCommand();
                cmm.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectCompanyPriceListByFrequencyAndQuantity";
                cmm.CommandText = strSQL;
                cmm.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmm.Parameters.Add("@lngenmPriceListFrequency", SqlDbType.Int).Value = vlngenmPriceListFrequency;
                // The double quantity is bound to an Int parameter, so it is converted to a whole
                // number when the command executes before the procedure compares it.
                cmm.Parameters.Add("@lngQuantity", SqlDbType.Int).Value = vdblQuantity;
                cmm.Connection = cnn;
                cnn.Open();
                rdtPriceListBand.Load(cmm.ExecuteReader());
                // As in the other selects, this counts all rows in the caller's table, not only
                // those just returned.
                if (rdtPriceListBand.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException sex)
            {
                blnSuccess = false;
                throw sex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #endregion

    }
}
