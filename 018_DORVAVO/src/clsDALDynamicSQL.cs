/*
 * Runs SQL text supplied by the caller rather than a stored procedure: one method fills a
 * DataTable from a query, and the other executes a statement that returns no rows, with at most
 * one string parameter. Both take the connection string from clsConnection and open a connection
 * only for the call. Both dispose that connection in a finally block, so it is released even when
 * Open or execution throws. Errors are rethrown; false means no rows were returned or affected.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
    public class clsDALDynamicSQL
    {
        /// <summary>
        /// Appends the rows of query vstrSQL to rdtDynamicSQL; when the table starts with no
        /// columns, Load creates them from the reader's schema. Returns false when the table is
        /// empty afterwards, otherwise the GetConnectionString result.
        /// </summary>
        public bool SelectRows(ref System.Data.DataTable rdtDynamicSQL, string vstrSQL)
        {
            Boolean blnTransaction = true;
            string strConnectionString = "";

            try
            {
                clsConnection cls = new clsConnection();

                blnTransaction = cls.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.Text;
                cmd.CommandText = vstrSQL;
                cmd.Connection = cnn;

                try
                {
                // Open is inside this try, so the finally disposes the connection even when
                // opening fails.
                cnn.Open();
                rdtDynamicSQL.Load(cmd.ExecuteReader());
               
                if ((rdtDynamicSQL.Rows.Count == 0))
                {
                    blnTransaction = false;
                }

                cnn.Close();
                }
                finally
                {
                    cnn.Dispose();
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnTransaction = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnTransaction = false;

                throw err;
            }

            return blnTransaction;
           
        }

        /// <summary>
        /// Runs a statement that returns no rows. Returns false when zero rows are affected.
        /// A strNewValue is given to the statement as the parameter @NewValue.
        /// </summary>
        public bool UpdateRow(string strSQL, string strNewValue = null)
        {
            Boolean blnTransaction = true;
            string strConnectionString = "";
            Int32 intRowsAffected = 0;

            try
            {
                clsConnection cls = new clsConnection();

                blnTransaction = cls.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.Text;
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                // Only null skips the parameter, and an empty string is still sent. When
                // strNewValue is null, any @NewValue in strSQL stays undeclared and SQL Server
                // rejects the statement.
                if (strNewValue != null)
                {
                    // AddWithValue infers the type from the string, so the value goes as NVarChar.
                    cmd.Parameters.AddWithValue("@NewValue", strNewValue);
                }

                try
                {
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
               
                if ((intRowsAffected == 0))
                {
                    blnTransaction = false;
                }

                cnn.Close();

                // Returning from inside the try still runs the finally, so the connection is
                // disposed after the result is chosen.
                return blnTransaction;
                }
                finally
                {
                    cnn.Dispose();
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnTransaction = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnTransaction = false; 

                throw err;
            }
        }
    }
}
