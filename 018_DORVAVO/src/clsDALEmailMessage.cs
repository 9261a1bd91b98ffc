/*
 * Reads and writes email message records in SQL Server only through stored procedures, one public
 * method per operation. The standalone methods get a connection string from clsConnection, open
 * their own SqlConnection, run one StoredProcedure command and close it. The overloads that take a
 * connection and transaction run on the caller's open connection and never open, commit, roll back
 * or close it. Selects fill a caller-supplied typed DataTable, and inserts and updates take their
 * values from a typed row through clsDALEmailMessageParameter.SetParameter. A false return means
 * an empty result, no affected rows or a false connection-string flag; every caught exception is
 * rethrown after blnSuccess is set false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so each call is independent and an instance can be created per use.
    /// </summary>
    public class clsDALEmailMessage
    {
        /// <summary>
        /// Loads the messages matched by recipient, feature and company into rdtEmailMessage via
        /// spxSelectEmailMessageByFeatureAndRecipient. Returns true only when GetConnectionString
        /// reported success and the table holds at least one row after loading.
        /// </summary>
        public bool SelectEmailMessageByFeatureAndRecipient(Int32 lngenmRecipient, Int32 lngenmFeature, Int32 lngFKCompany, ref dstxEmailMessageByFeatureAndRecipient.spxSelectEmailMessageByFeatureAndRecipientDataTable rdtEmailMessage)
        {
            #region Local Variables
            // Starts true and is only ever lowered: the connection-string flag is copied in, and
            // an empty table or an exception sets it false.
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                // The returned flag seeds blnSuccess; if it is false the query still runs, but the
                // method returns false even when rows come back.
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                // Each call builds a fresh connection from the string; with SqlClient's default
                // pooling, repeated calls can reuse physical connections.
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spxSelectEmailMessageByFeatureAndRecipient";

                // All three values are sent as SQL int and bound to the procedure by parameter
                // name, so these names must match the procedure's declared parameters exactly.
                cmd.Parameters.Add("@lngenmRecipient", SqlDbType.Int).Value = lngenmRecipient;
                cmd.Parameters.Add("@lngenmFeature", SqlDbType.Int).Value = lngenmFeature;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = lngFKCompany;

                cmd.CommandText = strStoredProcedureName;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds to the rows the table already holds instead of replacing them, so a
                // table passed in non-empty keeps its old rows and can give true even when the
                // procedure returned nothing.
                rdtEmailMessage.Load(cmd.ExecuteReader());
                // An empty result is reported as false, not as an exception; e.g. an empty table
                // and a procedure returning no rows give false.
                if (rdtEmailMessage.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                // Rethrown after marking failure, so a SqlException never turns into a false
                // return and the caller must catch it.
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                DataRow[] drErrors = rdtEmailMessage.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }



        /// <summary>
        /// Runs spxSelectEmailMessageConfiguredCheck with no parameters and loads its rows into a
        /// plain tblEmailMessage table; true means at least one row is present after loading.
        /// </summary>
        public bool SelectEmailMessageConfiguredCheck( ref dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                // No parameters are added, so the procedure must declare none or give all of them
                // defaults; otherwise SQL Server raises a SqlException, which is rethrown below.
                strStoredProcedureName = "spxSelectEmailMessageConfiguredCheck";
                cmd.CommandText = strStoredProcedureName;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmailMessage.Load(cmd.ExecuteReader());
                // Same rule as the other selects: an empty table after Load gives false.
                if (rdtEmailMessage.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                DataRow[] drErrors = rdtEmailMessage.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }





        /// <summary>
        /// Fetches one record by primary key via spSelect1EmailMessage into the caller's table;
        /// false when the key matches nothing and the table was empty beforehand.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelect1EmailMessage";
                cmd.CommandText = strStoredProcedureName;

                // vintPK goes out as @lngPK; how it is matched is up to the procedure, and this
                // method only checks that some row arrived.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmailMessage.Load(cmd.ExecuteReader());
                if (rdtEmailMessage.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                DataRow[] drErrors = rdtEmailMessage.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Loads every record returned by spSelectAllEmailMessage; an empty source gives false with
        /// no exception.
        /// </summary>
        public bool SelectRows(ref dstEmailMessage.tblEmailMessageDataTable rdtEmailMessage)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelectAllEmailMessage";
                cmd.CommandText = strStoredProcedureName;

                //bind the dataset with records from database
                cmd.Connection = cnn;
                cnn.Open();
                // Rows already in the table are kept, so call with an empty table to get exactly
                // the stored set.
                rdtEmailMessage.Load(cmd.ExecuteReader());
                if (rdtEmailMessage.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                DataRow[] drErrors = rdtEmailMessage.GetErrors();
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Deletes one record by key with spDelete1EmailMessage; false when nothing was affected,
        /// e.g. for a key already deleted.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDelete1EmailMessage";
                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the affected-row count; only exactly 0 counts as
                // failure, so the -1 SQL Server gives when the procedure runs with SET NOCOUNT ON
                // passes as success.
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Removes all records via spDeleteAllEmailMessage; on an already empty table the affected
        /// count is 0 and the method returns false, which here means nothing was there rather than
        /// an error.
        /// </summary>
        public bool DeleteRows()
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDeleteAllEmailMessage";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                cnn.Open();
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Inserts the row's values with spInsertEmailMessage on a connection it opens itself and
        /// passes the new key back through rintPKRowJustInserted. There is no affected-row check,
        /// so the return value depends only on the connection-string flag.
        /// </summary>
        public bool InsertRow(dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            clsDALEmailMessageParameter clsDALEmailMessageParameter = new clsDALEmailMessageParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertEmailMessage";
                cmd.CommandText = strStoredProcedureName;

                // Parameters are added before the connection is attached; the Insert flag selects
                // the insert parameter set, while UpdateRow passes Update to the same helper.
                clsDALEmailMessageParameter.SetParameter(ref cmd, vdrEmailMessage, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // which must be a boxed int: a null result or another numeric type such as decimal
                // makes the unboxing cast throw, and rintPKRowJustInserted is then left unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Insert inside the caller's transaction: rcnn must already be open and rtrn started on
        /// it; this method never opens, commits, rolls back or closes either.
        /// </summary>
        public bool InsertRow(dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            clsDALEmailMessageParameter clsDALEmailMessageParameter = new clsDALEmailMessageParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                // No clsConnection lookup here, since the connection comes from the caller.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertEmailMessage";
                cmd.CommandText = strStoredProcedureName;

		clsDALEmailMessageParameter.SetParameter(ref cmd, vdrEmailMessage, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // Required because SqlClient refuses to execute a command on a connection with a
                // pending local transaction unless the command is enlisted in it; rtrn must belong
                // to rcnn.
                cmd.Transaction = rtrn;
                // The key refers to a stored row only if the caller later commits rtrn; after a
                // rollback the value no longer matches any record.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Writes the row's values via spUpdateEmailMessage on its own connection; false when the
        /// procedure reports zero affected rows, e.g. when no record matched.
        /// </summary>
        public bool UpdateRow(dstEmailMessage.tblEmailMessageRow vdrEmailMessage)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";
            int intNumberOfAffectedRows = 0;
            clsDALEmailMessageParameter clsDALEmailMessageParameter = new clsDALEmailMessageParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                clsConnection clsConnection = new clsConnection();

                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdateEmailMessage";
                cmd.CommandText = strStoredProcedureName;

                // The Update flag makes the shared helper build the update parameter set rather
                // than the insert one.
                clsDALEmailMessageParameter.SetParameter(ref cmd, vdrEmailMessage, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update on the caller's connection and transaction; like the transactional
        /// insert, it leaves open, commit, rollback and close to the caller.
        /// </summary>
        public bool UpdateRow(dstEmailMessage.tblEmailMessageRow vdrEmailMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region Local Variables
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            int intNumberOfAffectedRows = 0;
            clsDALEmailMessageParameter clsDALEmailMessageParameter = new clsDALEmailMessageParameter();
            #endregion

            #region Local Exceptions
            #endregion

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdateEmailMessage";
                cmd.CommandText = strStoredProcedureName;

                clsDALEmailMessageParameter.SetParameter(ref cmd, vdrEmailMessage, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                // Enlists the command in rtrn so this update commits or rolls back together with
                // the caller's other commands.
                cmd.Transaction = rtrn;
                intNumberOfAffectedRows = cmd.ExecuteNonQuery();
                // A zero count returns false but leaves the transaction open and uncommitted; the
                // caller decides whether to continue or roll back.
                if (intNumberOfAffectedRows == 0)
                {
                    blnSuccess = false;
                }
            }
            #region Exception Handler (Sql Exceptions)
            catch (SqlException)
            {
                blnSuccess = false;
                // A bare throw rethrows the same exception with its original stack trace kept.
                throw;
            }
            #endregion
            #region Exception Handler (All Other Exceptions)
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            #endregion

            return blnSuccess;
        }
    }
}
