/*
 * Reads portal AE group rows from stored procedures into a typed view table, filtered by a
 * PortalRowStatus value and, in one method, by company as well. Each method opens its own
 * connection from clsConnection's connection string. It runs the procedure, loads the result set
 * and closes the connection. The return value is false when the table is empty afterwards.
 * Exceptions are rethrown with their stack trace intact.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
    public class clsDALPortalAEGroup
    {
        #region Methods...public

        #region SelectRowsPendingUploadByCompany...
        /// <summary>
        /// Selects rows with the given status for company vlngFKCompany. The status is passed as
        /// its integer value.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngFKCompany, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            DataTable dtblSelect = new DataTable();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;
                // Parameters are added before CommandText is set. This is allowed because they are
                // bound by name when the command executes.
                objsqlCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                objsqlCommand.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                strQuery = "spxSelectPortalAEGroupPendingUploadByCompany";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                // This runs the procedure once and discards any result. The ExecuteReader call
                // below runs it a second time to read the rows, so any side effects in the
                // procedure happen twice.
                objsqlCommand.ExecuteNonQuery();

                // Load appends to rdtPortalAEGroup. The empty check therefore includes any rows
                // the caller's table already had.
                rdtPortalAEGroup.Load(objsqlCommand.ExecuteReader());

                if (rdtPortalAEGroup.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                // A bare throw rethrows the original exception unchanged, so the flag assignment
                // before it is never observed.
                throw;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region SelectRowsPendingUpload...
        /// <summary>
        /// Same as the company version, but filtered only by row status across all companies.
        /// </summary>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            DataTable dtblSelect = new DataTable();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;
                objsqlCommand.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                strQuery = "spxSelectPortalAEGroupPendingUpload";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                objsqlCommand.ExecuteNonQuery();

                rdtPortalAEGroup.Load(objsqlCommand.ExecuteReader());

                if (rdtPortalAEGroup.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #region SelectRowsPendingUploadWhereParentSent...
        /// <summary>
        /// Selects rows with the given status through a separate procedure, whose filtering is
        /// defined in the database rather than here.
        /// </summary>
        public bool SelectRowsPendingUploadWhereParentSent(PortalRowStatus enmPortalRowStatus, ref dstxPortalAEGroup.vwPortalAEGroupDataTable rdtPortalAEGroup)
        {
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            string strQuery = "";
            string strConnectionString = "";
            DataTable dtblSelect = new DataTable();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfulOperation = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objsqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objsqlCommand = new SqlCommand();
                objsqlCommand.CommandType = CommandType.StoredProcedure;
                objsqlCommand.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

                strQuery = "spxSelectPortalAEGroupPendingUploadWhereParentSent";
                objsqlCommand.CommandText = strQuery;
                objsqlCommand.Connection = objsqlConnection;

                objsqlConnection.Open();
                objsqlCommand.ExecuteNonQuery();

                rdtPortalAEGroup.Load(objsqlCommand.ExecuteReader());

                if (rdtPortalAEGroup.Rows.Count == 0)
                {
                    blnSuccessfulOperation = false;
                }

                objsqlConnection.Close();
            }
            catch (SqlException objSqlException)
            {
                blnSuccessfulOperation = false;
                throw;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw;
            }
            return blnSuccessfulOperation;
        }
        #endregion

        #endregion

        #region Methods...private

        #endregion
    }
}
