/*
 * Reads, inserts, updates and deletes rows of the configuration table by calling one stored
 * procedure per operation, chosen by name. Most methods get a connection string from
 * clsConnection, open a SqlConnection of their own, run one command and close it. The InsertRow
 * and UpdateRow overloads that take a connection and transaction run on the caller's instead.
 * Select methods fill a caller-supplied typed DataTable, write methods take their parameters from
 * clsDALConfigurationParameter.SetParameter, and read, update and delete methods return false when
 * no row was read or changed. Every method rethrows any exception to its caller rather than
 * returning false.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// The data access layer class for the <i>tblConfiguration</i> database table.
    /// </summary>
    public class clsDALConfiguration
    {
        #region Read Methods

        /// <summary>
        /// Loads the row whose key is vintPK into rdtConfiguration through spSelect1Configuration,
        /// and returns false when the table holds no rows afterward. The result also carries the
        /// return of GetConnectionString: if that call gives false, the query still runs, and the
        /// method returns false even when a row was found. Rows.Count includes rows already in the
        /// table, so a table passed in non-empty gives true even when the key matched nothing.
        /// </summary>
        public bool SelectRow(int vintPK,
                              ref Datasets.Standard.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                // The string is used whatever GetConnectionString returned; one that is not a
                // valid connection string makes the constructor or Open throw, and the catches
                // below rethrow that.
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spSelect1Configuration";
                cmd.CommandText = strDataAccessCommand;
                // The parameter is sent by name as @lngPK with type Int, so the name must match
                // the one the procedure declares or SQL Server rejects the call.
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds to the caller's table rather than replacing its contents;
                // when the table has a primary key, an incoming row whose key is already present
                // is merged into that row instead of being added again.
                rdtConfiguration.Load(cmd.ExecuteReader());
                if (rdtConfiguration.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                // On this path blnSucceed is set but not returned, because the exception always
                // propagates to the caller.
                throw er;
            }
            catch (System.Exception er)
            {
                // GetErrors returns the rows that carry a RowError, which Load sets when incoming
                // data breaks a constraint of the table, before the exception is rethrown.
                System.Data.DataRow[] arDataRow = rdtConfiguration.GetErrors();
                blnSucceed = false;
                throw er;
            }


            return blnSucceed;
        }

        /// <summary>
        /// Loads every row that spSelectAllConfiguration returns, with no parameters. False means
        /// the table is empty afterward or GetConnectionString returned false. Example: three rows
        /// returned into an empty table give Rows.Count 3 and true.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spSelectAllConfiguration";
                cmd.CommandText = strDataAccessCommand;
                cmd.Connection = cnn;
                cnn.Open();
                rdtConfiguration.Load(cmd.ExecuteReader());
                if (rdtConfiguration.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                System.Data.DataRow[] arDataRow = rdtConfiguration.GetErrors();
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        #endregion

        #region Delete Methods

        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1Configuration, and returns false when
        /// ExecuteNonQuery reports zero rows, as when no row has that key. A result of -1, which
        /// ExecuteNonQuery gives when the statement reports no count, is not 0 and counts as
        /// success.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spDelete1Configuration";
                cmd.CommandText = strDataAccessCommand;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }


        /// <summary>
        /// Runs spDeleteAllConfiguration with no parameters. It returns false when nothing was
        /// deleted, as with a table that is already empty, so false here does not by itself mean
        /// the call failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spDeleteAllConfiguration";
                cmd.CommandText = strDataAccessCommand;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        #endregion

        #region Write Methods

        /// <summary>
        /// Inserts vdrConfiguration through spInsertConfiguration on a connection of its own, and
        /// writes the new key into rintPKRowJustInserted. The return value is whatever
        /// GetConnectionString returned, unless an exception is thrown first.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration,
                              ref System.Int32 rintPKRowJustInserted)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
      
            // Parameter building is delegated so that every insert and update overload uses one
            // mapping from row columns to procedure parameters.
            DORVAVO.clsDALConfigurationParameter objDALConfigurationParameter = new DORVAVO.clsDALConfigurationParameter();

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spInsertConfiguration";
                cmd.CommandText = strDataAccessCommand;
                // The enmSQLOperation value tells SetParameter which set of parameters to add for
                // an insert.
                objDALConfigurationParameter.SetParameter(ref cmd, vdrConfiguration, DORVAVO.clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // and that value must be a boxed int. A null result or any other type makes the
                // cast throw, and rintPKRowJustInserted then keeps the value the caller passed in.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Same insert as the other overload, but on the caller's connection and transaction. The
        /// connection must already be open. This method neither opens, closes, commits nor rolls
        /// back, so the caller decides the outcome of the whole unit of work. It returns true
        /// unless an exception occurs.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration,
          ref System.Int32 rintPKRowJustInserted, 
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";

            DORVAVO.clsDALConfigurationParameter objDALConfigurationParameter = new DORVAVO.clsDALConfigurationParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spInsertConfiguration";
                cmd.CommandText = strDataAccessCommand;
                objDALConfigurationParameter.SetParameter(ref cmd, vdrConfiguration, DORVAVO.clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlCommand requires Transaction to be set when its connection has a pending
                // local transaction; without it, ExecuteScalar throws InvalidOperationException.
                cmd.Transaction = rtrn; 
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Sends vdrConfiguration's values to spUpdateConfiguration on a connection of its own. It
        /// returns false when no row was changed, for example when the key in the parameters
        /// matches no row, or when GetConnectionString returned false.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration)
                              
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
            int intRowsAffected = 0;
          
            DORVAVO.clsDALConfigurationParameter objDALConfigurationParameter = new DORVAVO.clsDALConfigurationParameter();

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spUpdateConfiguration";
                cmd.CommandText = strDataAccessCommand;
                objDALConfigurationParameter.SetParameter(ref cmd, vdrConfiguration, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Transactional update on the caller's open connection and transaction; opening,
        /// committing and rolling back stay with the caller. Zero rows affected returns false
        /// without raising an exception, so the caller must check the result to decide whether to
        /// roll back.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            int intRowsAffected = 0;

            DORVAVO.clsDALConfigurationParameter objDALConfigurationParameter = new DORVAVO.clsDALConfigurationParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spUpdateConfiguration";
                cmd.CommandText = strDataAccessCommand;
                objDALConfigurationParameter.SetParameter(ref cmd, vdrConfiguration, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // As in the transactional insert, the command must join the connection's pending
                // transaction or execution throws.
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSucceed = false;
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
            catch (System.Exception)
            {
                blnSucceed = false;
                throw;
            }

            return blnSucceed;
        }

        #endregion

        #region SelectByFK Methods

        public bool SelectByFKVariant(int vintFK, 
                                      ref Datasets.Standard.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spSelectByFKForConfigurationByVariant";
                cmd.CommandText = strDataAccessCommand;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtConfiguration.Load(cmd.ExecuteReader());
                if (rdtConfiguration.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                System.Data.DataRow[] arDataRow = rdtConfiguration.GetErrors();
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Same pattern as SelectByFKVariant, but uses
        /// spSelectByFKForConfigurationByUserOfSubmitter. Rows already in rdtConfiguration count
        /// toward the non-empty check.
        /// </summary>
        public bool SelectByFKUserOfSubmitter(int vintFK,
                                      ref Datasets.Standard.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spSelectByFKForConfigurationByUserOfSubmitter";
                cmd.CommandText = strDataAccessCommand;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtConfiguration.Load(cmd.ExecuteReader());
                if (rdtConfiguration.Rows.Count == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                System.Data.DataRow[] arDataRow = rdtConfiguration.GetErrors();
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        #endregion

        #region DeleteByFK Method

        public bool DeleteByFKVariant(int vintFK)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spDeleteByFKForConfigurationByVariant";
                cmd.CommandText = strDataAccessCommand;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }

        /// <summary>
        /// Works like DeleteByFKVariant, but uses spDeleteByFKForConfigurationByUserOfSubmitter. It
        /// returns false when no row matched vintFK.
        /// </summary>
        public bool DeleteByFKUserOfSubmitter(int vintFK)
        {
            bool blnSucceed = true;
            string strDataAccessCommand = "";
            string strConnection = "";
            int intRowsAffected = 0;

            try
            {
                DORVAVO.clsConnection objConnection = new clsConnection();
                blnSucceed = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strDataAccessCommand = "spDeleteByFKForConfigurationByUserOfSubmitter";
                cmd.CommandText = strDataAccessCommand;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSucceed = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException er)
            {
                blnSucceed = false;
                throw er;
            }
            catch (System.Exception er)
            {
                blnSucceed = false;
                throw er;
            }

            return blnSucceed;
        }


        #endregion

    }
    // end of DORVAVO.clsDALConfiguration
}
