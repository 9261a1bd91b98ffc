/*
 * Reads, inserts, updates and deletes rows of the pay-loan benefit-in-kind table through stored
 * procedures, one procedure per operation, with the typed dataset table and row types carrying
 * data both ways. Most methods get a connection string from clsConnection and open a new
 * connection just for their one command. The InsertRow and UpdateRow overloads that take a
 * connection and transaction instead run on the caller's open connection, so the write joins the
 * caller's transaction. Select, update and delete methods return false when nothing came back or
 * nothing changed, inserts hand back the new key by ref, and every catch block rethrows.
 */
using System;
using System.Web;
using System.Data;
using System.Data.SqlClient;


namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so each call stands alone and works only from its arguments and the
    /// connection string.
    /// </summary>
    public class clsDALPayLoanBenefitInKind
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK by running
        /// spSelect1PayLoanBenefitInKind. The table is loaded in place through the ref argument, so
        /// the caller reads the result from the same object it passed in.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindDataTable rdtPayLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cls = new clsConnection();
                // The lookup fills strConn through its ref argument, and its bool result becomes
                // the starting return value; the later row check can only turn it to false, never
                // back to true.
                blnRtn = cls.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1PayLoanBenefitInKind";
                cmd.CommandText = strSQL;

                // SqlClient binds stored-procedure parameters by name, so @lngPK must match the
                // name declared by the procedure.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();

                // Load adds the reader's rows to whatever the table already holds, merging on the
                // primary key where the table has one.
                rdtPayLoanBenefitInKind.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPayLoanBenefitInKind.Rows.Count == 0)
                {
                    // Rows.Count covers every row in the table, including any present before Load.
                    // For example, a table passed in with 2 rows and a key that matches nothing
                    // still returns true.
                    blnRtn = false;
                }
                cnn.Close();


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                // The flag is set but the SqlException still propagates, so callers see database
                // errors as exceptions, never as a false return.
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                System.Data.DataRow[] errorRows;

                errorRows = rdtPayLoanBenefitInKind.GetErrors();

                blnRtn = false;
                throw ex;
            }
            // Reached only when nothing threw, so false means an empty table or a false result
            // from the connection-string lookup.
            return blnRtn;
        }

        /// <summary>
        /// Loads every row returned by spSelectAllPayLoanBenefitInKind into the caller's table; no
        /// parameters are sent, and a table that ends up empty gives false.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindDataTable rdtPayLoanBenefitInKind)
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

                strSQL = "spSelectAllPayLoanBenefitInKind";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();
                rdtPayLoanBenefitInKind.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPayLoanBenefitInKind.Rows.Count == 0)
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
                System.Data.DataRow[] errorRows;

                errorRows = rdtPayLoanBenefitInKind.GetErrors();

                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1PayLoanBenefitInKind and uses the
        /// affected-row count to report whether anything was removed.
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

                strSQL = "spDelete1PayLoanBenefitInKind";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                // A key that matches nothing gives 0 affected rows and so false, while the call
                // itself completes without an exception.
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
        /// Runs spDeleteAllPayLoanBenefitInKind with no parameters. On a table that is already
        /// empty the count is 0, so false here does not mean the call failed.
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

                strSQL = "spDeleteAllPayLoanBenefitInKind";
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
        /// Inserts the row on its own connection and returns the new key through
        /// rintPKRowJustInserted. The bool result reflects only the connection-string lookup,
        /// because no affected-row check is made.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind, ref int rintPKRowJustInserted)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";

            clsDALPayLoanBenefitInKindParameter cls = new clsDALPayLoanBenefitInKindParameter();

            try
            {
                clsConnection cls_Conn = new clsConnection();
                blnRtn = cls_Conn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertPayLoanBenefitInKind";
                cmd.CommandText = strSQL;

                // The parameter helper is told this is an Insert and fills cmd from the row's
                // values; cmd is passed by ref and used unchanged afterwards.
                cls.SetParameter(ref cmd, vdrPayLoanBenefitInKind, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();

                // ExecuteScalar returns the first column of the first row the procedure yields,
                // and this must be a boxed int. A NULL or a value of another type, such as
                // decimal, makes the unboxing cast throw, and the generic catch then rethrows it.
                // If the procedure selects a new key of 57, rintPKRowJustInserted becomes 57.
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
        /// Runs the same insert on the caller's connection inside the caller's transaction, so
        /// several writes can commit or roll back together. The connection must already be open and
        /// rtrn must have been started on it. This method never opens, closes, commits or rolls
        /// back, and it does not reassign either ref argument.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            {
                bool blnRtn = true;
                string strSQL = "";


                clsDALPayLoanBenefitInKindParameter cls = new clsDALPayLoanBenefitInKindParameter();

                try
                {



                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spInsertPayLoanBenefitInKind";
                    cmd.CommandText = strSQL;

                    cls.SetParameter(ref cmd, vdrPayLoanBenefitInKind, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = rcnn;
                    // SqlClient refuses to execute a command on a connection that has a pending
                    // local transaction unless the command's Transaction is set to that
                    // transaction, so this assignment is required.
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
                // Only the catch blocks set false, and they rethrow, so this overload returns true
                // whenever it returns normally.
                return blnRtn;
            }
        }

        /// <summary>
        /// Runs spUpdatePensionExportField's counterpart for this table,
        /// spUpdatePayLoanBenefitInKind, on its own connection with parameters the helper builds
        /// from the row for an Update. If the procedure changes 0 rows, the method returns false.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind)
        {
            bool blnRtn = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALPayLoanBenefitInKindParameter cls = new clsDALPayLoanBenefitInKindParameter();

            try
            {
                clsConnection cls_Conn = new clsConnection();
                blnRtn = cls_Conn.GetConnectionString(ref strConn);

                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdatePayLoanBenefitInKind";
                cmd.CommandText = strSQL;

                cls.SetParameter(ref cmd, vdrPayLoanBenefitInKind, clsEnum.enmSQLOperation.Update);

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
        /// Transactional form of UpdateRow, using the same procedure and the same zero-rows rule.
        /// It runs on the caller's open connection and transaction, and only the caller commits,
        /// rolls back or closes them.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindRow vdrPayLoanBenefitInKind, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            string strSQL = "";

            int intRowsAffected = 0;


            clsDALPayLoanBenefitInKindParameter cls = new clsDALPayLoanBenefitInKindParameter();

            try
            {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdatePayLoanBenefitInKind";
                cmd.CommandText = strSQL;

                cls.SetParameter(ref cmd, vdrPayLoanBenefitInKind, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnRtn = false;
                }


            }
            catch (System.Data.SqlClient.SqlException)
            {
                //'Sql Server error
                blnRtn = false;
                // A bare throw passes the original exception on with its stack trace intact, and
                // the caller can then roll back rtrn.
                throw;
            }
            catch (Exception)
            {
                //' All other errors
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }


        public bool SelectByFKEmployee(int vintFK, ref Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindDataTable rdtPayLoanBenefitInKind)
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

                strSQL = "spSelectByFKForPayLoanBenefitInKindByEmployee";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;


                cnn.Open();
                rdtPayLoanBenefitInKind.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPayLoanBenefitInKind.Rows.Count == 0)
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
                System.Data.DataRow[] errorRows;

                errorRows = rdtPayLoanBenefitInKind.GetErrors();

                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Loads the rows linked to the pay record vintFK through
        /// spSelectByFKForPayLoanBenefitInKindByPay. Several rows may come back, and if none do,
        /// the method returns false.
        /// </summary>
        public bool SelectByFKPay(int vintFK, ref Datasets.Standard.dstPayLoanBenefitInKind.tblPayLoanBenefitInKindDataTable rdtPayLoanBenefitInKind)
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

                strSQL = "spSelectByFKForPayLoanBenefitInKindByPay";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;


                cnn.Open();
                rdtPayLoanBenefitInKind.Load(cmd.ExecuteReader());

                //'Test for no records passed back
                if (rdtPayLoanBenefitInKind.Rows.Count == 0)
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
                System.Data.DataRow[] errorRows;

                errorRows = rdtPayLoanBenefitInKind.GetErrors();

                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes every row tied to the employee key in one procedure call. If 3 rows are removed
        /// the count is 3 and the result is true; if none are, the count is 0 and the result is
        /// false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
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

                strSQL = "spDeleteByFKForPayLoanBenefitInKindByEmployee";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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
        /// Deletes every row tied to the pay key in one procedure call. The method returns true if
        /// at least one row was removed and false if none matched.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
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

                strSQL = "spDeleteByFKForPayLoanBenefitInKindByPay";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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
    }
    //End of class
}
//End of namespace
