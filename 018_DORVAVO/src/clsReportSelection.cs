/*
 * Runs one report stored procedure and loads its rows into a caller-supplied DataTable, taking the
 * company and the start and end pay periods from a clsSelection object. It follows the same steps
 * as the data access classes: get a connection string, open a connection, load the rows, close the
 * connection. It returns false when the table is empty and rethrows any exception.
 */
using System;
using GalneRen.Payroll;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    public class clsReportSelection
    {
        /// <summary>
        /// rdtReport is an untyped DataTable, so when it has no columns yet, Load builds them from
        /// the reader's result.
        /// </summary>
        public bool SelectRowsReportHMRCRemittance(ref DataTable rdtReport, clsSelection vobjSelection)
        {
            bool blnOperationOK = true;
            string strStoredProcedureName = "";
            string strConnectString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnOperationOK = objConnection.GetConnectionString(ref strConnectString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectReportHMRCRemittance";
                objSQLCommand.CommandText = strStoredProcedureName;

                objSQLCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vobjSelection.intFKCompany;
                objSQLCommand.Parameters.Add("@lngStartPeriod", SqlDbType.Int).Value = vobjSelection.intStartPayPeriod;
                objSQLCommand.Parameters.Add("@lngEndPeriod", SqlDbType.Int).Value = vobjSelection.intEndPayPeriod;
                // The year is the fixed string "1718", not a field of vobjSelection. SqlClient
                // converts it to the Int value 1718 when the command runs, so every call uses that
                // same year whatever selection is passed.
                objSQLCommand.Parameters.Add("@lngYear", SqlDbType.Int).Value = "1718";

                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();

                rdtReport.Load(objSQLCommand.ExecuteReader());
                if (rdtReport.Rows.Count == 0)
                {
                    blnOperationOK = false;
                }
                objSQLConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlexc)
            {
                blnOperationOK = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnOperationOK = false;
                throw exc;
            }
            finally
            {
            }
            return blnOperationOK;
        }
    }

}
