/*
 * Reads and writes rows of the database email message table through stored procedures, using the
 * typed tables of dstDatabaseEmailMessage, and also runs two extended queries. The first filters
 * messages by recipient and feature values, and the second fills a table shaped for a grid from
 * dstxDatabaseEmailMessagesForDGV. Most methods get a connection string from clsConnection, open a
 * private SqlConnection, run one command and close it. The transactional overloads reuse the
 * caller's open connection and transaction. Insert and update build parameters through
 * clsDALDatabaseEmailMessageParameter, selects report false when the target table ends up empty,
 * deletes and updates report false when no row is affected, and exceptions are rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields; every method creates its own command, so no state passes between calls and
    /// the methods can be called in any order.
    /// </summary>
    public class clsDALDatabaseEmailMessage
    {
        //SELECT 	Row
        public bool SelectRow(int vintPK, ref dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            // Takes GetConnectionString's result next, so a false there carries to the return
            // value even after a successful read.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            try
            {
                clsConnection cnn = new clsConnection();
                // strConn is filled through the ref argument; the bool result is not checked
                // before the connection is built and opened.
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1DatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // Load merges the rows into the caller's table, matching by primary key when one
                // is defined, so the passed-in table is where results appear.
                rdtDatabaseEmailMessage.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtDatabaseEmailMessage.Rows.Count == 0)
                {
                    // The count is for the whole table, so rows present before the call keep the
                    // result true; an empty table and a missing key 5 give false without an
                    // exception.
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                // Rethrown after the flag is set, so a database error reaches the caller as an
                // exception and never as false.
                bolSuccess = false;
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                DataRow[] rowsInError = rdtDatabaseEmailMessage.GetErrors();
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //SELECT 	Rows
        public bool SelectRows(ref dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            // Same steps as SelectRow without a parameter; a table still empty after the load
            // returns false, meaning no rows rather than an error.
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

                strSQL = "spSelectAllDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                rdtDatabaseEmailMessage.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtDatabaseEmailMessage.Rows.Count == 0)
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
                DataRow[] rowsInError = rdtDatabaseEmailMessage.GetErrors();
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
            int intRowsAffected = 0;
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1DatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // ExecuteNonQuery returns the changed-row count, or -1 when the procedure reports
                // none; only exactly 0 gives false, so -1 counts as success.
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    // Deleting key 5 when no such row exists affects 0 rows and returns false.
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

                strSQL = "spDeleteAllDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // An already empty table yields 0 affected rows and false, while deleting 4 rows
                // yields true.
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
        public bool InsertRow(dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted)
        {
            // With no row-count check later in this method, the returned value reflects only
            // GetConnectionString once the insert completes.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            // The parameter helper maps the row's columns onto the command; the Insert flag
            // chooses which set is added.
            clsDALDatabaseEmailMessageParameter clsParameter = new clsDALDatabaseEmailMessageParameter();
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrDatabaseEmailMessage, clsEnum.enmSQLOperation.Insert);

                cmdSQL.Connection = connSQL;

                connSQL.Open();
                // ExecuteScalar returns the first column of the first result row, read as the new
                // key; a null or a value that is not a boxed int makes the cast throw and the
                // catch rethrow.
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
        public bool InsertRow(dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Works inside the caller's transaction on the caller's open connection; opening,
            // closing, commit and rollback are all left to the caller.
            bool bolSuccess = true;
            string strSQL = "";
            clsDALDatabaseEmailMessageParameter clsParameter = new clsDALDatabaseEmailMessageParameter();
            try
            {
                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrDatabaseEmailMessage, clsEnum.enmSQLOperation.Insert);

                cmdSQL.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending local transaction
                // unless its Transaction is set to that transaction, so this assignment must stay.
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
        public bool UpdateRow(dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage)
        {
            // Builds its own connection like the insert, but success also needs at least one
            // affected row.
            bool bolSuccess = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALDatabaseEmailMessageParameter clsParameter = new clsDALDatabaseEmailMessageParameter();
            try
            {
                clsConnection cnn = new clsConnection();
                bolSuccess = cnn.GetConnectionString(ref strConn);
                SqlConnection connSQL = new SqlConnection(strConn);

                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrDatabaseEmailMessage, clsEnum.enmSQLOperation.Update);

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // An update whose key matches no row affects 0 rows and returns false, the
                // not-found signal for this method.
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
        public bool UpdateRow(dstDatabaseEmailMessage.tblDatabaseEmailMessageRow vdrDatabaseEmailMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow; it keeps the zero-row check but leaves connection
            // and transaction handling to the caller.
            bool bolSuccess = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALDatabaseEmailMessageParameter clsParameter = new clsDALDatabaseEmailMessageParameter();
            try
            {
                SqlCommand cmdSQL = new SqlCommand();
                cmdSQL.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateDatabaseEmailMessage";
                cmdSQL.CommandText = strSQL;

                //  Set Parameters
                clsParameter.SetParameter(ref cmdSQL, vdrDatabaseEmailMessage, clsEnum.enmSQLOperation.Update);

                cmdSQL.Connection = rcnn;
                cmdSQL.Transaction = rtrn;
                intRowsAffected = cmdSQL.ExecuteNonQuery();

                //  If bolSuccess = true but zero rows affected, then set bolSuccess = false
                if (intRowsAffected == 0)
                {
                    bolSuccess = false;
                }

            }
            catch (SqlException)
            {
                bolSuccess = false;
                // Rethrows the caught exception as it is, after the flag is set.
                throw;
            }
            catch (System.Exception)
            {
                bolSuccess = false;
                throw;
            }

            return bolSuccess;
        }

        //SELECT   ByFK
        public bool SelectByFKEmailMessage(int vintFK, ref dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtDatabaseEmailMessage)
        {
            // Loads every message row whose foreign key equals vintFK into the caller's table;
            // foreign key 9 with no matches in an empty table returns false.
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

                strSQL = "spSelectByFKForDatabaseEmailMessageByEmailMessage";

                cmdSQL.CommandText = strSQL;

                //  Add input parameters
                cmdSQL.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                rdtDatabaseEmailMessage.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtDatabaseEmailMessage.Rows.Count == 0)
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
                DataRow[] rowsInError = rdtDatabaseEmailMessage.GetErrors();
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //DELETE  ByFK
        public bool DeleteByFKEmailMessage(int vintFK)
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
                strSQL = "spDeleteByFKForDatabaseEmailMessageByEmailMessage";
                cmdSQL.CommandText = strSQL;
                //  Add input parameters
                cmdSQL.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // Deleting by foreign key can remove many rows; any count other than 0 returns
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

        //SELECT   byRecipientAndFeature
        public bool SelectDatabaseEmailMessageByRecipientAndFeature(int lngenmRecipient, int lngenmFeature, ref dstDatabaseEmailMessage.tblDatabaseEmailMessageDataTable rdtEmailMessage)
        {
            // Filters by two integer values, recipient and feature, and loads the matches into
            // rdtEmailMessage; false means the table is empty afterwards.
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

                //  ByRecipientAndFeature StoredProcedure
                strSQL = "spxSelectDatabaseEmailMessageByRecipientAndFeature";
                //  Add input parameters
                cmdSQL.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = lngenmRecipient;
                // The feature argument is bound to @lngenmFeatureAction, so that name and not the
                // method's argument name must match the procedure.
                cmdSQL.Parameters.Add("@lngenmFeatureAction", SqlDbType.Int).Value = lngenmFeature;

                // Setting CommandText after adding parameters is fine, since both are in place
                // before the command runs.
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                rdtEmailMessage.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtEmailMessage.Rows.Count == 0)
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
                DataRow[] rowsInError = rdtEmailMessage.GetErrors();
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }

        //SELECT   ExtendedForDGV
        public bool SelectDatabaseEmailMessagesForDGV(ref dstxDatabaseEmailMessagesForDGV.spxSelectDatabaseEmailMessagesForDGVDataTable rdtDatabaseEmailMessage)
        {
            // The target table is the typed result of spxSelectDatabaseEmailMessagesForDGV, so its
            // columns follow that procedure's result shape rather than the base table.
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

                //  DatabaseEmailMessage 	Extended 	ForDGV StoredProcedure
                strSQL = "spxSelectDatabaseEmailMessagesForDGV";

                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = connSQL;
                connSQL.Open();
                // Rows are merged into the caller's grid table, and a table empty after the load
                // returns false.
                rdtDatabaseEmailMessage.Load(cmdSQL.ExecuteReader());

                //  If bolSuccess = true but zero rows returned, then set bolSuccess = false
                if (rdtDatabaseEmailMessage.Rows.Count == 0)
                {
                    bolSuccess = false;
                }

                connSQL.Close();

            }
            catch (SqlException oSQLExcept)
            {
                bolSuccess = false;
                // Database errors are rethrown here, so a false return from this method means only
                // that no rows were loaded or that GetConnectionString returned false.
                throw oSQLExcept;
            }
            catch (System.Exception oExcept)
            {
                DataRow[] rowsInError = rdtDatabaseEmailMessage.GetErrors();
                bolSuccess = false;
                throw oExcept;
            }

            return bolSuccess;
        }
    }
}
