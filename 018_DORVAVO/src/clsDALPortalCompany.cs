using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal.Enums;

namespace DORVAVO
{
	/// <summary>
	/// This is the DAL class for the vwPortalCompanyListItem class.
	/// </summary>
	public class clsDALPortalCompany
	{
		/// <summary>
		/// Selects the row from the vwPortalCompany view.
		/// </summary>
		/// <param name="vintPK">The primary key of Company.</param>
		/// <param name="rdtPortalCompany">The Extended Dataset PortalCompany (vwPortalCompany) data table.</param>
		public bool SelectRow(int vintPK,
			ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
		{
			// Single-company lookup; errors are rethrown with "throw e", which loses the original
			// stack trace.
			bool lblnSuccess = true;
			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spxSelectPortalCompany";
				lcmdSelectCommand.CommandText = lstrSQL;
				//Add these parameters to the SqlCommand object.
				lcmdSelectCommand.Parameters.Add("@lngPK",	SqlDbType.Int).Value = vintPK;

				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalCompany.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalCompany.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				//Close connection with DB.
				lcnnSQLAccess.Close();
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

		/// <summary>
		/// Selects the rows from the vwPortalCompany view.
		/// </summary>
		/// <param name="rdtPortalCompany">The Extended Dataset PortalCompany (vwPortalCompany) data table.</param>
		public bool SelectRows(
			ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
		{
			// Unfiltered read of the company view; false means the view returned nothing.
			bool lblnSuccess = true;

			string lstrSQL;
      string lstrConnectionString = "";

			try
			{
				//Get the connection string.
				clsConnection lclsConnection = new clsConnection();
        lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

				SqlConnection lcnnSQLAccess;
        lcnnSQLAccess = new SqlConnection(lstrConnectionString);

				SqlCommand lcmdSelectCommand;
				lcmdSelectCommand = new SqlCommand();
				lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

				//SQL procedure.
				lstrSQL = "spxSelectPortalCompanyAll";
				lcmdSelectCommand.CommandText = lstrSQL;
				lcmdSelectCommand.Connection = lcnnSQLAccess;

				//Open connection with DB.
				lcnnSQLAccess.Open();

				//Get data using supplied procedure.
				rdtPortalCompany.Load(lcmdSelectCommand.ExecuteReader());

				if (rdtPortalCompany.Rows.Count == 0)
				{
					lblnSuccess = false;
				}

				//Close connection with DB.
				lcnnSQLAccess.Close();
			}
			catch(SqlException e)
			{
				lblnSuccess = false;
				throw e;
			}
			catch(Exception e)
			{
				lblnSuccess = false;
				throw e;
			}

			return lblnSuccess;
		}

        /// <summary>
        /// Selects the rows from the vwPortalCompany view pending upload.
        /// </summary>
        /// <param name="rdtPortalCompany">The Extended Dataset PortalCompany (vwPortalCompany) data table.</param>
        public bool SelectRowsPendingUpload(PortalRowStatus enmPortalRowStatus, 
            ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            // Filters by row status only; false means no company rows have that status.
            bool lblnSuccess = true;

            string lstrSQL;
            string lstrConnectionString = "";

            try
            {
                //Get the connection string.
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection lcnnSQLAccess;
                lcnnSQLAccess = new SqlConnection(lstrConnectionString);

                SqlCommand lcmdSelectCommand;
                lcmdSelectCommand = new SqlCommand();
                lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

                //SQL procedure.
                lstrSQL = "spxSelectPortalCompanyPendingUpload";
                //Add these parameters to the SqlCommand object.
                lcmdSelectCommand.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = enmPortalRowStatus;
                // Command text is set after the parameter is added; the order does not matter
                // because the command runs only after both are set.
                lcmdSelectCommand.CommandText = lstrSQL;
                lcmdSelectCommand.Connection = lcnnSQLAccess;

                //Open connection with DB.
                lcnnSQLAccess.Open();

                //Get data using supplied procedure.
                rdtPortalCompany.Load(lcmdSelectCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }

                //Close connection with DB.
                lcnnSQLAccess.Close();
            }
            catch (SqlException)
            {
                lblnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                lblnSuccess = false;
                throw;
            }

            return lblnSuccess;
        }


        /// <summary>
        /// Selects the rows from the vwPortalCompany view for a particular company pending upload.
        /// </summary>
        /// <param name="vlngPKCompany">the PK of the company.</param>
        /// <param name="rdtPortalCompany">The Extended Dataset PortalCompany (vwPortalCompany) data table.</param>
        public bool SelectRowsPendingUploadByCompany(PortalRowStatus enmPortalRowStatus, int vlngPKCompany, 
            ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            // Narrows the pending-upload read to one company and one status.
            bool lblnSuccess = true;

            string lstrSQL;
            string lstrConnectionString = "";

            try
            {
                //Get the connection string.
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection lcnnSQLAccess;
                lcnnSQLAccess = new SqlConnection(lstrConnectionString);

                SqlCommand lcmdSelectCommand;
                lcmdSelectCommand = new SqlCommand();
                lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

                //SQL procedure.
                lstrSQL = "spxSelectPortalCompanyPendingUploadByCompany";
                lcmdSelectCommand.CommandText = lstrSQL;
                //Add these parameters to the SqlCommand object.
                lcmdSelectCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                // The enum is cast to int explicitly to match the declared SqlDbType.Int
                // parameter.
                lcmdSelectCommand.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;
                lcmdSelectCommand.Connection = lcnnSQLAccess;

                //Open connection with DB.
                lcnnSQLAccess.Open();

                //Get data using supplied procedure.
                rdtPortalCompany.Load(lcmdSelectCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }

                //Close connection with DB.
                lcnnSQLAccess.Close();
            }
            catch (SqlException)
            {
                lblnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                lblnSuccess = false;
                throw;
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Selects the rows from the vwPortalCompany view for a particular section pending upload.
        /// </summary>
        /// <param name="vlngFKSection">the PK of the section.</param>
        /// <param name="rdtPortalCompany">The Extended Dataset PortalCompany (vwPortalCompany) data table.</param>
        public bool SelectRowsPendingUploadBySection(PortalRowStatus enmPortalRowStatus, int vlngFKSection, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            // Only the section key is sent here; enmPortalRowStatus is accepted but never passed
            // to the procedure.
            bool lblnSuccess = true;

            string lstrSQL;
            string lstrConnectionString = "";

            try
            {
                //Get the connection string.
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);

                SqlConnection lcnnSQLAccess;
                lcnnSQLAccess = new SqlConnection(lstrConnectionString);

                SqlCommand lcmdSelectCommand;
                lcmdSelectCommand = new SqlCommand();
                lcmdSelectCommand.CommandType = CommandType.StoredProcedure;

                //SQL procedure.
                lstrSQL = "spxSelectPortalCompanyPendingUploadBySection";
                // Any status filtering for this query must be done inside the procedure, since no
                // status parameter is added.
                lcmdSelectCommand.CommandText = lstrSQL;
                //Add these parameters to the SqlCommand object.
                lcmdSelectCommand.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vlngFKSection;
                lcmdSelectCommand.Connection = lcnnSQLAccess;

                //Open connection with DB.
                lcnnSQLAccess.Open();

                //Get data using supplied procedure.
                rdtPortalCompany.Load(lcmdSelectCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }

                //Close connection with DB.
                lcnnSQLAccess.Close();
            }
            catch (SqlException)
            {
                lblnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                lblnSuccess = false;
                throw;
            }

            return lblnSuccess;
        }
	}
}
