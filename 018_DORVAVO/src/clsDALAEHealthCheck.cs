using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Extended;
using DORVAVO;

namespace DORVAVO
{
    //   used to support AE Health Check Tool
    public class clsDALAEHealthCheck
    {
        //
        // Class: clsDALAEHealthCheck.vb
        // Purpose: class to support AE Health Check Tool
        //
        //--------------------------------------------------------------------------------------------------

        public bool SelectRowsForAEHealthCheck(ref dstxAEHealthCheck.vwAEHealthCheckDataTable rdtAEHealthCheck, clsDALCompanyFilters vobjFilters)
        {
            //
            // Purpose: Retrieve all rows from the AE Health Check
            // Returns: True if rows are found, otherwise False
            //
            bool SelectAllRowsRet = true;
            // This holds the name of the stored procedure chosen below, not literal SQL.
            string strSQL = "";
            string strConnectionString = "";

            // Loads one page of auto-enrolment health-check rows into the caller's table, either
            // for every company or for a single one. Returns false when the page comes back empty.
            try
            {
                var objConnection = new clsConnection();
                // The result of this call is overwritten by the row-count check, unless an
                // exception occurs first.
                SelectAllRowsRet = objConnection.GetConnectionString(ref strConnectionString);
                using (var objConnect = new SqlConnection(strConnectionString))
                using (var objSQLCmd = new SqlCommand())
                {
                objSQLCmd.CommandType = CommandType.StoredProcedure;

                // Check if row to be selected is a specific one
                if (vobjFilters.intPKCompany > 0)
                {
                    // A positive company key selects the per-company procedure. Zero or a negative
                    // value selects the procedure covering all companies.
                    strSQL = "spxSelectByFKCompanyAEHealthCheck";
                }
                else
                {
                    strSQL = "spxSelectAllAEHealthCheck";
                }

                // Specify command object parameters
                var parPageNumber = new SqlParameter("intPageNumber", vobjFilters.intPageNumber);
                // Paging parameters are sent to both procedures, and their meaning is defined by
                // those procedures.
                objSQLCmd.Parameters.Add(parPageNumber);

                var parRowsPerPage = new SqlParameter("intRowsPerPage", vobjFilters.intRowsPerPage);
                objSQLCmd.Parameters.Add(parRowsPerPage);

                // Check if row to be selected is a specific one
                if (vobjFilters.intPKCompany > 0)
                {
                    // The company key is added only for the per-company procedure. Sending it to
                    // the all-companies procedure would pass a parameter that procedure may not
                    // declare.
                    var parFKCompany = new SqlParameter("intPKCompany", vobjFilters.intPKCompany);
                    objSQLCmd.Parameters.Add(parFKCompany);
                }

                objSQLCmd.CommandText = strSQL;
                objSQLCmd.Connection = objConnect;

                objConnect.Open();

                // Execute the command object
                using (var objReader = objSQLCmd.ExecuteReader())
                {
                    rdtAEHealthCheck.Load(objReader);
                }

                // Zero rows is reported as false rather than as an error. Rows already in the
                // table before the call also count toward this total, because Load merges into it.
                if (rdtAEHealthCheck.Rows.Count == 0)
                {
                    SelectAllRowsRet = false;
                }
                }
            }
            // Exception handling done in the parent calling routine
            catch (SqlException ex)
            {
                SelectAllRowsRet = false;
                throw ex;
            }
            catch (Exception exc)
            {
                SelectAllRowsRet = false;
                throw exc;
            }

            return SelectAllRowsRet;
        }

        /// <summary>
        /// Loads the health-check key-field rows with no paging or filtering. Returns false when
        /// nothing is loaded.
        /// </summary>
        public bool SelectRowsForAEHealthCheckKeyFields(ref dstxAEHealthCheckKeyFields.spxSelectAEHealthCheckKeyFieldsDataTable rdtAEHealthCheck)
        {
            //
            // Purpose: Retrieve all rows from the AE Health Check Key Fields
            // Returns: True if rows are found, otherwise False
            //
            bool SelectAllRowsRet = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                var objConnection = new clsConnection();
                SelectAllRowsRet = objConnection.GetConnectionString(ref strConnectionString);
                using (var objConnect = new SqlConnection(strConnectionString))
                using (var objSQLCmd = new SqlCommand())
                {
                objSQLCmd.CommandType = CommandType.StoredProcedure;

                // This procedure takes no parameters.
                strSQL = "spxSelectAEHealthCheckKeyFields";

                objSQLCmd.CommandText = strSQL;
                objSQLCmd.Connection = objConnect;

                objConnect.Open();

                // Execute the command object
                using (var objReader = objSQLCmd.ExecuteReader())
                {
                    rdtAEHealthCheck.Load(objReader);
                }

                // As above, any rows already in the table are included in this count.
                if (rdtAEHealthCheck.Rows.Count == 0)
                {
                    SelectAllRowsRet = false;
                }
                }
            }
            // Exception handling done in the parent calling routine
            catch (SqlException ex)
            {
                SelectAllRowsRet = false;
                throw ex;
            }
            catch (Exception exc)
            {
                SelectAllRowsRet = false;
                throw exc;
            }

            return SelectAllRowsRet;
        }
    }
}
