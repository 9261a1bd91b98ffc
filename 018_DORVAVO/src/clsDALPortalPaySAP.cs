/*
 * Reads rows into a caller-supplied typed vwPortalPaySAP table through three stored procedures:
 * one filtered by primary key, one by a foreign key, and one with no filter. Each method gets a
 * connection string from clsConnection, opens its own connection, loads the reader's rows into the
 * table instance the caller passed, and closes the connection. The boolean result is false when
 * the connection-string lookup reported false or when the table is still empty after loading. Any
 * exception propagates to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    public class clsDALPortalPaySAP
    {

        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Extended.dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
        {
            bool functionReturnValue = true;
            string cmdText = "";
            string connectionString = "";
            try
            {
                DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
                // The lookup's result becomes the starting return value. Nothing later sets it
                // back to true, so a false here survives even when rows load.
                functionReturnValue = clsConnection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                cmdText = "spxSelectPortalPaySAP";
                command.CommandText = cmdText;
                command.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                command.Connection = selectConnection;
                selectConnection.Open();
                // DataTable.Load merges into whatever the table already holds, so the count below
                // includes earlier rows. For example, a table passed in with 3 rows returns true
                // even if the procedure yields none.
                rdtPortalPaySAP.Load(command.ExecuteReader());
                if (rdtPortalPaySAP.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                selectConnection.Close();
            }
            catch (SqlException)
            {
                functionReturnValue = false;
                // Rethrowing with a bare throw keeps the original stack trace for the caller.
                throw;
            }
            catch (Exception)
            {
                functionReturnValue = false;
                throw;
            }
            return functionReturnValue;
        }

        public bool SelectRowByPay(int vintFK, ref DORVAVO.Datasets.Extended.dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
        {
            bool functionReturnValue = true;
            string cmdText = "";
            string connectionString = "";
            try
            {
                DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                cmdText = "spxSelectPortalPaySAPByPay";
                command.CommandText = cmdText;
                command.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtPortalPaySAP.Load(command.ExecuteReader());
                if (rdtPortalPaySAP.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                selectConnection.Close();
            }
            catch (SqlException)
            {
                functionReturnValue = false;
                throw;
            }
            catch (Exception)
            {
                functionReturnValue = false;
                throw;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Runs the unfiltered procedure with no parameters. False means the table is still empty
        /// afterwards.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Extended.dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
        {
            bool functionReturnValue = true;
            string cmdText = "";
            string connectionString = "";
            try
            {
                DORVAVO.clsConnection clsConnection = new DORVAVO.clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref connectionString);
                SqlConnection selectConnection = new SqlConnection(connectionString);
                SqlCommand command = new SqlCommand();
                command.CommandType = CommandType.StoredProcedure;
                cmdText = "spxSelectPortalPaySAPAll";
                command.CommandText = cmdText;
                command.Connection = selectConnection;
                selectConnection.Open();
                rdtPortalPaySAP.Load(command.ExecuteReader());
                if (rdtPortalPaySAP.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                selectConnection.Close();
            }
            catch (SqlException)
            {
                functionReturnValue = false;
                throw;
            }
            catch (Exception)
            {
                functionReturnValue = false;
                throw;
            }
            return functionReturnValue;
        }
    }

}
