/*
 * Reads, inserts, updates and deletes pension export field rows through one stored procedure per
 * operation, moving data in typed dataset tables and rows. The standalone methods each get a
 * connection string from clsConnection and open a new connection for their single command. The
 * InsertRow and UpdateRow overloads that take a connection and transaction run on the caller's
 * open connection, so the write joins the caller's transaction. Select, update and delete methods
 * return false for an empty result or zero changed rows, inserts return the new key by ref, and
 * every catch rethrows.
 */
using System;
using System.Web;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsDALPensionExportField
    {
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cls = new clsConnection();
                // strConn is filled through ref, and the lookup's bool becomes the starting return
                // value, which the later checks can only lower to false.
                blnRtn = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1PensionExportField";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();

                // Load merges the reader's rows into any rows already in the table, so the
                // emptiness test below reflects the whole table, not only this query.
                rdtPensionExportField.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPensionExportField.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads every field returned by spSelectAllPensionExportField without sending any
        /// parameters; a table that ends up empty gives false.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnRtn = true;
            string strSQL = "";

            string strConn = "";

            try
            {
                clsConnection cls = new clsConnection();
                blnRtn = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllPensionExportField";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();
                rdtPensionExportField.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPensionExportField.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes one field by key. A key with no match gives 0 affected rows and false, without
        /// an exception.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cls = new clsConnection();
                blnRtn = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1PensionExportField";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes every field. On an already empty table the count is 0, so false here does not
        /// mean the call failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRtn = true;

            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cls = new clsConnection();
                blnRtn = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllPensionExportField";
                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }

                cnn.Close();

            }

            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Inserts on its own connection and returns the new key through rintPKRowJustInserted. The
        /// bool result reflects only the connection-string lookup, since no affected-row check is
        /// made.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";

            clsDALPensionExportFieldParameter cls = new clsDALPensionExportFieldParameter();

            try
            {
                clsConnection cls_Conn = new clsConnection();
                blnRtn = cls_Conn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertPensionExportField";
                cmd.CommandText = strSQL;

                // The parameter helper adds the insert parameters to cmd from the row's values;
                // cmd is passed by ref and then executed as it stands.
                cls.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();

                // The first column of the first returned row must be a boxed int key. NULL or
                // another type such as decimal makes this unboxing cast throw, and the catch
                // blocks rethrow it. A returned key of 12 sets rintPKRowJustInserted to 12.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();

            }

            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        /// <summary>
        /// Runs the same insert inside the caller's transaction. The caller must pass an open
        /// connection and a transaction started on it, and remains responsible for commit, rollback
        /// and closing; neither ref argument is reassigned here.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            {
                bool blnRtn = true;
                string strSQL = "";
                

                clsDALPensionExportFieldParameter cls = new clsDALPensionExportFieldParameter();

                try
                {
                   

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spInsertPensionExportField";
                    cmd.CommandText = strSQL;

                    cls.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = rcnn;
                    // Without this assignment, SqlClient rejects a command executed on a
                    // connection that has a pending local transaction.
                    cmd.Transaction = rtrn;

                    
                      

                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                    
  
                }

                catch (System.Data.SqlClient.SqlException SQLex)
                {
                    //'Sql Server error
                    blnRtn = false;
                    throw SQLex;
                }
                catch (Exception ex)
                {
                    //' All other errors
                    blnRtn = false;
                    throw ex;
                }
                // Only the catch blocks set false, and they rethrow, so a normal return is always
                // true.
                return blnRtn;
            }
        }
        /// <summary>
        /// Updates through spUpdatePensionExportField on its own connection, with the helper
        /// building the Update parameters from the row.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALPensionExportFieldParameter cls = new clsDALPensionExportFieldParameter();

            try
            {
                clsConnection cls_Conn = new clsConnection();
                blnRtn = cls_Conn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdatePensionExportField";
                cmd.CommandText = strSQL;

                cls.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                // For example, a key that no longer exists in the table gives 0 affected rows and
                // so false, with no exception.
                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        /// <summary>
        /// Transactional update that uses the same procedure and the same zero-rows rule on the
        /// caller's open connection inside rtrn. Nothing here commits, rolls back or closes the
        /// connection.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALPensionExportFieldParameter cls = new clsDALPensionExportFieldParameter();

            try
            {
                
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdatePensionExportField";
                cmd.CommandText = strSQL;

                cls.SetParameter(ref cmd, vdrPensionExportField, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                // Binds the command to the caller's transaction, which SqlClient requires on a
                // connection with a pending transaction.
                cmd.Transaction = rtrn;

    

                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }
               

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            // False here only means no row matched; database and other errors always reach the
            // caller as exceptions.
            return blnRtn;
        }
    }
    //End of class
}
//End of namespace
