/*
 * Reads rows from a contact view through stored procedures, either the single row for a key or
 * every row, into a typed data table that the caller passes in. Each method gets a connection
 * string from clsConnection, opens its own SqlConnection and runs one procedure. It then loads the
 * reader into the table and returns false when the table holds no rows, rethrowing any exception.
 */
using DORVAVO.Datasets.Standard;
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    public class clsDALPortalAEContact
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtPortalAEContact; the table object is filled in
        /// place and never replaced, so the caller reads the result from the same instance it
        /// passed.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                // The flag from GetConnectionString becomes the starting return value, so a false
                // here is what the method returns even when rows are loaded, unless an exception
                // is raised first.
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spxSelectPortalAEContact";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                // PK parameter
                cmdInsightnet.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                // DataTable.Load adds to whatever the table already holds, so a table passed in
                // with rows makes the count below nonzero even when the procedure returned
                // nothing; pass an empty table for the check to reflect this query.
                rdtPortalAEContact.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAEContact.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }

        /// <summary>
        /// Same flow as SelectRow without any parameter, loading every row the all-rows procedure
        /// returns; false means the table ended up empty.
        /// </summary>
        public bool SelectRows(ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool mblnReturn = true;
            string mstrSQLSprocName = "";
            string mstrConnection = "";
            try
            {
                clsConnection clsConnectionObject = new clsConnection();
                mblnReturn = clsConnectionObject.GetConnectionString(ref mstrConnection);
                SqlConnection cnnInsightnet = new SqlConnection(mstrConnection);
                SqlCommand cmdInsightnet = new SqlCommand();
                cmdInsightnet.CommandType = CommandType.StoredProcedure;
                mstrSQLSprocName = "spxSelectPortalAEContactAll";
                cmdInsightnet.CommandText = mstrSQLSprocName;

                //dr = resultant datareader
                cmdInsightnet.Connection = cnnInsightnet;
                cnnInsightnet.Open();
                rdtPortalAEContact.Load(cmdInsightnet.ExecuteReader());
                if (rdtPortalAEContact.Rows.Count == 0)
                {
                    mblnReturn = false;
                }
                cnnInsightnet.Close();
            }
            catch (SqlException sqlEx)
            {
                mblnReturn = false;
                throw sqlEx;
            }
            catch (Exception e)
            {
                mblnReturn = false;
                throw e;
            }
            return mblnReturn;
        }
    }
}
