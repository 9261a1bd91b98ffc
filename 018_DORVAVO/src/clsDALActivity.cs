/*
 * Reads and writes activity records in SQL Server through stored procedures, one procedure per
 * method. Most methods get a connection string from clsConnection, build a new SqlConnection and a
 * StoredProcedure command, add parameters, open, execute, and let a using block dispose the
 * connection. Reads load rows into a typed DataTable the caller passes in and return false when
 * that table ends up empty; updates and deletes return false when no row was affected; inserts
 * pass the new key back through a ref int. One insert overload and one update overload run on a
 * caller's connection and transaction instead, so several writes can commit together. Every method
 * rethrows what it catches.
 */
using System;
using System.Data.SqlClient;
using System.Data;
//Siesta_Generation_Section ClassStart 

namespace DORVAVO
{
	/// <summary>
	/// Holds no fields, so each call builds its own connection, command and parameter helper, and
	/// instances can be created freely and shared between callers.
	/// </summary>
	public class clsDALActivity
	{
        /// <summary>
        /// Picks one of several filtered stored procedures from the filter object, adds that
        /// procedure's key parameters, then appends state, cut-off date and paging parameters that
        /// every branch shares. Example: company key 0, section 5, progress 2, state ActiveWarning
        /// runs spxSelectActivitiesFilterByStateAndSectionAndProgressOrderByDueDateWarnings with
        /// lngenmProgress 2, lngPKSection 5 and lngenmState set to Active.
        /// </summary>
        public Boolean SelectRows(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
       {
           // Only lowered after this point: it takes the connection-string result and later drops
           // to false on an empty table, but is never set back to true.
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";
           // A local copy of the state, so the ActiveWarning case further down can send a
           // different state without changing the caller's filter object.
           GalneRen.WorkManagement.Enums.ActivityState enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.Active;

           try
           {
               clsConnection objConn = new clsConnection();
               // The returned flag becomes the method's result unless a later step lowers it; the
               // string itself is filled through the ref argument.
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);

               //Select Activities for filter
               SqlCommand cmdSelect = new SqlCommand();
               cmdSelect.CommandType = CommandType.StoredProcedure;

               // Overwrites the default above; from here the local copy, not the filter, decides
               // which state value reaches the procedure.
               enmActivityState = vobjDALActivityFilters.enmActivityState;

               // A section is only used when no company is set: if both a company key and a
               // section key are positive, the company branch below runs and the section key is
               // never sent.
               if (vobjDALActivityFilters.drCompany.lngPKCompany == 0 && vobjDALActivityFilters.intFKSection > 0)
               {
                   //Section without company
                   if (vobjDALActivityFilters.enmActivityProgress > 0 && vobjDALActivityFilters.intFKSection > 0)
                   {
                       //State, section and progress filter
                       strProcName = "spxSelectActivitiesFilterByStateAndSectionAndProgressOrderByDueDate";
                       // The progress enum is passed as the parameter value, so the procedure
                       // receives its numeric value.
                       SqlParameter paramSpxlngenmProgress = new SqlParameter("lngenmProgress", vobjDALActivityFilters.enmActivityProgress);
                       cmdSelect.Parameters.Add(paramSpxlngenmProgress);

                       // Carries the section key under the name lngPKSection that the procedure
                       // expects.
                       SqlParameter paramlngSkipCommentRows = new SqlParameter("lngPKSection", vobjDALActivityFilters.intFKSection);
                       cmdSelect.Parameters.Add(paramlngSkipCommentRows);
                   }
                   else if ((vobjDALActivityFilters.enmActivityProgress == 0) && (vobjDALActivityFilters.intFKSection > 0))
                   {
                       //Only section and state filter
                       strProcName = "spxSelectActivitiesFilterByStateAndSectionOrderByDueDate";

                       SqlParameter paramSpxlngenmProgress = new SqlParameter("lngPKSection", vobjDALActivityFilters.intFKSection);
                       cmdSelect.Parameters.Add(paramSpxlngenmProgress);
                   }
               }
               else if (vobjDALActivityFilters.drCompany.lngPKCompany > 0)
               {
                   //Company selected
                   if (vobjDALActivityFilters.enmActivityProgress > 0 && vobjDALActivityFilters.drCompany.lngPKCompany > 0)
                   {
                       //State, Company and Progress filter
                       strProcName = "spxSelectActivitiesFilterByStateAndCompanyAndProgressOrderByDueDate";
                       SqlParameter paramSpxlngenmProgress = new SqlParameter("lngenmProgress", vobjDALActivityFilters.enmActivityProgress);
                       cmdSelect.Parameters.Add(paramSpxlngenmProgress);

                       // Carries the company key under the name lngPKCompany.
                       SqlParameter paramlngSkipCommentRows = new SqlParameter("lngPKCompany", vobjDALActivityFilters.drCompany.lngPKCompany);
                       cmdSelect.Parameters.Add(paramlngSkipCommentRows);
                   }
                   else if ((vobjDALActivityFilters.enmActivityProgress == 0) && (vobjDALActivityFilters.drCompany.lngPKCompany > 0))
                   {
                       //Only Company and StateFilter
                       strProcName = "spxSelectActivitiesFilterByStateAndCompanyOrderByDueDate";

                       // Company without progress: only the company key is added before the shared
                       // parameters.
                       SqlParameter paramlngSkipCommentRows = new SqlParameter("lngPKCompany", vobjDALActivityFilters.drCompany.lngPKCompany);
                       cmdSelect.Parameters.Add(paramlngSkipCommentRows);
                   }
                   else if ((vobjDALActivityFilters.enmActivityProgress > 0)&& (vobjDALActivityFilters.drCompany.lngPKCompany == 0))
                   {
                       //Progress filter only
                       strProcName = "spxSelectActivitiesFilterByStateAndProgressOrderByDueDate";
                       SqlParameter paramSpxlngenmProgress = new SqlParameter("lngenmProgress", vobjDALActivityFilters.enmActivityProgress);
                       cmdSelect.Parameters.Add(paramSpxlngenmProgress);
                   }
               }
               else
               {
                   //Only progress sent down level by the client
                   if (vobjDALActivityFilters.enmActivityProgress > 0)
                   {
                       //Progress filter only
                       strProcName = "spxSelectActivitiesFilterByStateAndProgressOrderByDueDate";
                       SqlParameter paramSpxlngenmProgress = new SqlParameter("lngenmProgress", vobjDALActivityFilters.enmActivityProgress);
                       cmdSelect.Parameters.Add(paramSpxlngenmProgress);
                   }
                   else
                   {
                       //No company and progress
                       if (enmActivityState == GalneRen.WorkManagement.Enums.ActivityState.Archived)
                       {
                           strProcName = "spxSelectActivitiesFilterByStateAfterDate";
                       }
                       else
                       {
                           strProcName = "spxSelectActivitiesFilterByStateOrderByDueDate";
                       }
                   }
               }

               //If active/warning screen then set state enum to 1 for filter
               if (vobjDALActivityFilters.enmActivityState == GalneRen.WorkManagement.Enums.ActivityState.ActiveWarning)
               {
                   strProcName = strProcName + "Warnings";
                   enmActivityState = GalneRen.WorkManagement.Enums.ActivityState.Active;
               }

               // Added after the branches so it uses the possibly remapped state; every branch,
               // including the Warnings variants, receives it.
               SqlParameter paramlngenmState = new SqlParameter("lngenmState", enmActivityState);
               cmdSelect.Parameters.Add(paramlngenmState);

               // The filter's display-before date goes out as dtmToDate for every branch.
               SqlParameter paramToDate = new SqlParameter("dtmToDate", vobjDALActivityFilters.dtmDisplayRecordBefore);
               cmdSelect.Parameters.Add(paramToDate);

               // Page number and page size are sent on every branch, so each chosen procedure has
               // to accept them.
               SqlParameter paramlngintPageNumber = new SqlParameter("intPageNumber", vobjDALActivityFilters.intPageNumber);
               cmdSelect.Parameters.Add(paramlngintPageNumber);

               SqlParameter paramintRowsPerPage = new SqlParameter("intRowsPerPage", vobjDALActivityFilters.intRowsPerPage);
               cmdSelect.Parameters.Add(paramintRowsPerPage);

               // The name is set only now because the Warnings suffix may still change it after
               // the branches.
               cmdSelect.CommandText = strProcName;

               cmdSelect.Connection = conn;
               conn.Open();
               // The using blocks dispose the reader and then the connection once Load returns.
               // Load adds to any rows the caller's table already holds, merging rows whose
               // primary key matches.
               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               // An empty result is reported as false, not as an exception; the count includes
               // rows the table held before the call.
               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }
           }

           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               // Collects the rows the typed table has flagged with errors, for example after a
               // constraint failure during Load, before the exception is rethrown.
               System.Data.DataRow[] dr;
               dr = rdtActivity.GetErrors(); //get rows with error
               blnSuccess = false; //set to error
               throw ex;
           }

           return blnSuccess;
       }

       /// <summary>
       /// Runs the unfiltered due-date procedure with no parameters at all, so no state, date or
       /// paging values are sent and the whole result is loaded.
       /// </summary>
       public Boolean SelectActivities(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
       {
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {
               clsConnection objConn = new clsConnection();
               // Same pattern as SelectRows: a fresh connection per call, built from the string
               // clsConnection supplies.
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);
               SqlCommand cmdSelect = new SqlCommand();

               //Select all Activities
               cmdSelect.CommandType = CommandType.StoredProcedure;
               strProcName = "spxSelectActivitiesOrderByDueDate";

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               // False here means the procedure returned no rows and the table was empty
               // beforehand.
               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               System.Data.DataRow[] dr;
               dr = rdtActivity.GetErrors(); //get rows with error
               blnSuccess = false; //set to error
               throw ex;
           }

           return blnSuccess;
       }

       /// <summary>
       /// Sends only the company key from the filter object, including a key of 0 if no company is
       /// set; state, section, progress and paging fields are not passed.
       /// </summary>
       public Boolean SelectLastRow(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
       {
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {
               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);
               SqlCommand cmdSelect = new SqlCommand();

               //Select 1 Activity
               cmdSelect.CommandType = CommandType.StoredProcedure;
               // The procedure name is fixed; nothing in the filter changes which procedure runs.
               strProcName = "spxSelectLastActivityInSequenceForCompany";
               SqlParameter paramCompanyID = new SqlParameter("lngPKCompany", vobjDALActivityFilters.drCompany.lngPKCompany);
               cmdSelect.Parameters.Add(paramCompanyID);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               // A company with no matching activity gives false rather than an exception.
               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

       /// <summary>
       /// Fills a separate typed table whose columns follow the KPI procedure's result set; no
       /// filter or paging parameters are sent.
       /// </summary>
       public Boolean SelectRowsForFilterAndCount(ref DORVAVO.Datasets.Extended.dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable rdtActivity)
       {
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {

               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);

               //Select Activities for KPIs
               SqlCommand cmdSelect = new SqlCommand();
               cmdSelect.CommandType = CommandType.StoredProcedure;

               strProcName = "spxSelectActivitiesForKPIs";

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               // Same load and disposal pattern as the other reads.
               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

       /// <summary>
       /// Chooses between two user procedures on the state alone. Unlike SelectRows, ActiveWarning
       /// is sent unchanged and no Warnings suffix is added; the user key and paging are sent
       /// either way.
       /// </summary>
       public Boolean SelectUserActivityRows(ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
       {
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {

               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);

               //Select UserActivities for filter
               SqlCommand cmdSelect = new SqlCommand();

               cmdSelect.CommandType = CommandType.StoredProcedure;

               // A state of zero selects the procedure that takes no state parameter, so
               // lngenmState is only added for positive states.
               if (vobjDALActivityFilters.enmActivityState > 0)
               {
                   strProcName = "spxSelectUserActivitiesByStateOrderByDueDate";

                   SqlParameter paramlngenmState = new SqlParameter("lngenmState", vobjDALActivityFilters.enmActivityState);
                   cmdSelect.Parameters.Add(paramlngenmState);
               }
               else
               {
                   strProcName = "spxSelectUserActivitiesOrderByDueDate";
               }

               // The user key is read from intPKUser but sent under the name lngPKUser.
               SqlParameter paramUser = new SqlParameter("lngPKUser", vobjDALActivityFilters.intPKUser);
               cmdSelect.Parameters.Add(paramUser);

               // Page number and page size are added for both procedures.
               SqlParameter paramlngintPageNumber = new SqlParameter("intPageNumber", vobjDALActivityFilters.intPageNumber);
               cmdSelect.Parameters.Add(paramlngintPageNumber);

               SqlParameter paramintRowsPerPage = new SqlParameter("intRowsPerPage", vobjDALActivityFilters.intRowsPerPage);
               cmdSelect.Parameters.Add(paramintRowsPerPage);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();
               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }
           }

           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

       /// <summary>
       /// Reads KPI rows for a single user into its own typed table; only the user key is taken
       /// from the filter object.
       /// </summary>
       public Boolean SelectUserActivityRowsForFilterAndCount(ref DORVAVO.Datasets.Extended.dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
       {
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {

               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);

               //Select Activities for filter
               SqlCommand cmdSelect = new SqlCommand();
               cmdSelect.CommandType = CommandType.StoredProcedure;

               strProcName = "spxSelectUserActivitiesForKPIs";

               // The only parameter: state, paging and date fields in the filter are ignored here.
               SqlParameter paramUser = new SqlParameter("lngPKUser", vobjDALActivityFilters.intPKUser);
               cmdSelect.Parameters.Add(paramUser);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

        /// <summary>
        /// Select latest activity for company
        /// </summary>
        public Boolean SelectLatestActivityByCompanyAndActivityType(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity, int vintPKCompany, int vintPKLUActivityType)
       {
           // Loads into the standard activity table, not the view table the filtered reads use;
           // parameters carry the lngFK prefix the procedure expects.
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {
               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);
               SqlCommand cmdSelect = new SqlCommand();

               //Select latest Activity
               cmdSelect.CommandType = CommandType.StoredProcedure;
               strProcName = "spxSelectLatestActivityByCompanyAndActivityType";

               // The company key is sent as lngFKCompany here, while the filtered reads send it as
               // lngPKCompany.
               SqlParameter param = new SqlParameter("lngFKCompany", vintPKCompany);
               cmdSelect.Parameters.Add(param);

               SqlParameter param1 = new SqlParameter("lngFKLUActivityType", vintPKLUActivityType);
               cmdSelect.Parameters.Add(param1);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               // No matching company and type combination returns false with an empty table.
               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

       public Boolean SelectActivitiesForCompanyInTheSequenceAfterDate(int vintPKCompany, int vintPKLUActivityType, int vintPKLUPayFrequency, DateTime vdtmFrom, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity)
       {

           // Sends company, activity type, pay frequency and a date, in that order, and loads the
           // rows into the view table.
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {
               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);
               SqlCommand cmdSelect = new SqlCommand();

               //Select Activities in the sequence after the date
               cmdSelect.CommandType = CommandType.StoredProcedure;
               strProcName = "spxSelectActivitiesByCompanyAndActivityAndFrequencyAfterDate";

               SqlParameter param = new SqlParameter("lngPKCompany", vintPKCompany);
               cmdSelect.Parameters.Add(param);

               SqlParameter param1 = new SqlParameter("lngFKLUActivityType", vintPKLUActivityType);
               cmdSelect.Parameters.Add(param1);

               SqlParameter param2 = new SqlParameter("lngPKLUPayFrequency", vintPKLUPayFrequency);
               cmdSelect.Parameters.Add(param2);

               // The vdtmFrom argument is sent under the parameter name dtmToDate.
               SqlParameter param3 = new SqlParameter("dtmToDate", vdtmFrom);
               cmdSelect.Parameters.Add(param3);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               // An empty result returns false; rows already in the caller's table count toward
               // the check.
               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

       public Boolean SelectActivitiesForSectionInTheSequenceAfterDate(int vintPKSection, int vintPKLUActivityType, int vintPKLUPayFrequency, DateTime vdtmFrom, ref DORVAVO.Datasets.Extended.dstxActivities.vwActivitiesDataTable rdtActivity)
       {
           // Same shape as the company variant above, with the section key sent as lngPKSection
           // instead of the company key.
           Boolean blnSuccess = true;
           String strProcName = "";
           String strConn = "";

           try
           {
               clsConnection objConn = new clsConnection();
               blnSuccess = objConn.GetConnectionString(ref strConn);
               SqlConnection conn = new SqlConnection(strConn);
               SqlCommand cmdSelect = new SqlCommand();

               //Select Activities in the sequence after the date
               cmdSelect.CommandType = CommandType.StoredProcedure;
               strProcName = "spxSelectActivitiesBySectionAndActivityAndFrequencyAfterDate";

               SqlParameter param = new SqlParameter("lngPKSection", vintPKSection);
               cmdSelect.Parameters.Add(param);

               SqlParameter param1 = new SqlParameter("lngFKLUActivityType", vintPKLUActivityType);
               cmdSelect.Parameters.Add(param1);

               SqlParameter param2 = new SqlParameter("lngPKLUPayFrequency", vintPKLUPayFrequency);
               cmdSelect.Parameters.Add(param2);

               // As in the company variant, the from date travels as dtmToDate.
               SqlParameter param3 = new SqlParameter("dtmToDate", vdtmFrom);
               cmdSelect.Parameters.Add(param3);

               cmdSelect.CommandText = strProcName;
               cmdSelect.Connection = conn;
               conn.Open();

               using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

               if (rdtActivity.Rows.Count == 0)
               {
                   blnSuccess = false;
               }

           }
           catch (SqlException sx)
           {
               blnSuccess = false;
               throw sx;
           }
           catch (Exception ex)
           {
               blnSuccess = false;
               throw ex;
           }

           return blnSuccess;
       }

		public Boolean SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Reads one activity by primary key into the standard table.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";

			try
			{
                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);

                //Select 1 Activity
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelect1Activity";
				cmdSelect.CommandText = strProcName;
				// Unlike the filtered reads, this parameter is typed explicitly as Int and named
				// with the @ prefix.
				cmdSelect.Parameters.Add("@lngPK",SqlDbType.Int).Value = vintPK;
                cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// A key with no row gives false and leaves the table as it was.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				// The using block has already closed and disposed the connection before this call.
				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectRows(ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads every activity row with no parameters; a table that was already filled keeps
			// its rows alongside the new ones.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";

			try
			{

                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);
                  
                //Select all Activity
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectAllActivity";
                cmdSelect.CommandText = strProcName;
                cmdSelect.Connection = conn;
				conn.Open();
				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteRow(int vintPK)
		{
			// Deletes one activity by primary key and reports success from the affected-row count.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";
			int intRowsAffected = 0;

			try
			{
                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);

                ////Delete the row
                SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDelete1Activity";
				cmdDelete.CommandText = strProcName;
                cmdDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdDelete.Connection = conn;
				conn.Open();

				// ExecuteNonQuery returns -1 when the procedure suppresses row counts, which the
				// check below treats as success.
				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// Zero rows means no activity had that key; the method returns false instead of
				// throwing.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteRows()
		{
			// Runs the delete-all procedure with no parameters; an empty table, or zero reported
			// rows, returns false.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";
			int intRowsAffected = 0;

			try
			{
                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);
 
                //Delete all rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteAllActivity";
				cmdDelete.CommandText = strProcName;
                cmdDelete.Connection = conn;
				conn.Open();

				// The count comes back from ExecuteNonQuery before the using block disposes the
				// connection.
				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean InsertRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted)
		{
			// Inserts one row and passes the new primary key back through rintPKRowJustInserted;
			// success here does not depend on a row count.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";
            // The parameter helper copies the row's columns onto the command; the Insert operation
            // tells it which set of parameters to build.
            clsDALActivityParameter objParam = new clsDALActivityParameter();

			try
			{

                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);
 
                //Insert the row
				SqlCommand cmdInsert = new SqlCommand();
				cmdInsert.CommandType = CommandType.StoredProcedure;
				strProcName = "spInsertActivity";
				cmdInsert.CommandText = strProcName;
                // Called after CommandText is set and before the connection is attached, passing
                // the command by ref so the helper can add its parameters.
                objParam.SetParameter(ref cmdInsert, vdrActivity, clsEnum.enmSQLOperation.Insert);
				cmdInsert.Connection = conn;
				conn.Open();
				// The procedure must return the new key as an int in the first column of its first
				// row; a null result or another numeric type makes this cast throw.
				using (conn) rintPKRowJustInserted = (int) cmdInsert.ExecuteScalar();

				conn.Close(); //close the connection

			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean InsertRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref int rintPKRowJustInserted, ref SqlConnection rcnn,  ref SqlTransaction rtrn)
		{
			// Runs on a connection and transaction the caller owns and has already opened; nothing
			// here opens, closes, commits or rolls back, so several writes can share one
			// transaction.
			Boolean blnSuccess = true;
			String strProcName = "";
			clsDALActivityParameter objParam = new clsDALActivityParameter();

			try
			{
				//Insert the row
				SqlCommand cmdInsert = new SqlCommand();
				cmdInsert.CommandType = CommandType.StoredProcedure;
				strProcName = "spInsertActivity";
				cmdInsert.CommandText = strProcName;
				objParam.SetParameter(ref cmdInsert, vdrActivity, clsEnum.enmSQLOperation.Insert);
				cmdInsert.Connection = rcnn;
				// A command on a connection with an active local transaction must carry that
				// transaction, or ExecuteScalar throws InvalidOperationException.
				cmdInsert.Transaction = rtrn;
				// Same cast rule as the other overload: the procedure has to return the new key as
				// an int.
				rintPKRowJustInserted = (int) cmdInsert.ExecuteScalar();
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity)
		{
			// Updates one row through the shared parameter helper and returns false when no row
			// matched.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConn = "";
            int intNumRowsAffected = 0;
            clsDALActivityParameter objParam = new clsDALActivityParameter();

			try
			{
                clsConnection objConn = new clsConnection();
                blnSuccess = objConn.GetConnectionString(ref strConn);
                SqlConnection conn = new SqlConnection(strConn);
                 
                //Create and run an update operation
   				SqlCommand cmdUpdate = new SqlCommand();
				cmdUpdate.CommandType = CommandType.StoredProcedure;
				strProcName = "spUpdateActivity";
				cmdUpdate.CommandText = strProcName;
                // The Update operation lets the helper build the parameter set for
                // spUpdateActivity, which differs from the insert set.
                objParam.SetParameter(ref cmdUpdate, vdrActivity, clsEnum.enmSQLOperation.Update);
                cmdUpdate.Connection = conn;
				conn.Open();
				using (conn) intNumRowsAffected = cmdUpdate.ExecuteNonQuery();

				// Zero rows usually means the row's key matched nothing; -1, from suppressed
				// counts, still counts as success.
				if (intNumRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close();
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstActivity.tblActivityRow vdrActivity, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Transactional version of UpdateRow: uses the caller's open connection and
			// transaction and leaves both open for the caller to finish.
			Boolean blnSuccess = true;
			String strProcName = "";
			int intNumRowsAffected = 0;
			clsDALActivityParameter objParam = new clsDALActivityParameter();

			try
			{

				//Create and run an update operation
				SqlCommand cmdUpdate = new SqlCommand();
				cmdUpdate.CommandType = CommandType.StoredProcedure;
				strProcName = "spUpdateActivity";
				cmdUpdate.CommandText = strProcName;
				objParam.SetParameter(ref cmdUpdate, vdrActivity, clsEnum.enmSQLOperation.Update);
				cmdUpdate.Connection = rcnn;
				// Required for the same reason as in the transactional insert: the command must
				// join the connection's pending transaction.
				cmdUpdate.Transaction = rtrn;
				intNumRowsAffected = cmdUpdate.ExecuteNonQuery();

				// Returns false on zero rows without touching the transaction, so the caller
				// decides whether to roll back.
				if (intNumRowsAffected == 0)
				{
					blnSuccess = false;
				}
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKLUActivityType(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads every activity whose activity-type key equals vintFK into the standard table.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByLUActivityType";
				cmdSelect.CommandText = strProcName;
				// All the foreign-key reads send a single Int parameter named @lngFK; only the
				// procedure name differs.
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// No activities for that type gives false and an unchanged table.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads every activity linked to the given pay-frequency key.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByLUPayFrequency";
				cmdSelect.CommandText = strProcName;
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// An empty table, meaning no match and nothing loaded before, returns false.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKCreatedBy(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads the activities whose created-by key equals vintFK.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByCreatedBy";
				cmdSelect.CommandText = strProcName;
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// False means no activities were created under that key, unless the table already
				// held rows.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKAssignedTo(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads the activities whose assigned-to key equals vintFK.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByAssignedTo";
				cmdSelect.CommandText = strProcName;
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// Returns false when the key has no assigned activities.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKOwner(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads the activities whose owner key equals vintFK.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByOwner";
				cmdSelect.CommandText = strProcName;
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// Returns false when the owner key matches no activities.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean SelectByFKLUActivityGroup(int vintFK, ref DORVAVO.Datasets.Standard.dstActivity.tblActivityDataTable rdtActivity)
		{
			// Loads the activities whose activity-group key equals vintFK.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);
            
				//Select Activities by FK
				SqlCommand cmdSelect = new SqlCommand();
				cmdSelect.CommandType = CommandType.StoredProcedure;
				strProcName = "spSelectByFKForActivityByLUActivityGroup";
				cmdSelect.CommandText = strProcName;
				cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdSelect.Connection = conn;
				conn.Open();

				using (conn) using (SqlDataReader rdr = cmdSelect.ExecuteReader()) rdtActivity.Load(rdr); //get the rows into the data table 

				// Returns false when the group has no activities.
				if (rdtActivity.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKLUActivityType(int vintFK)
		{
			// Deletes every activity with the given activity-type key, reporting success from the
			// total affected-row count.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByLUActivityType";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				// One call may remove many rows; the count is their total, or -1 when the
				// procedure suppresses counts.
				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// Zero means no activity carried that key; nothing was removed and the method
				// returns false.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKLUPayFrequency(int vintFK)
		{
			// Deletes every activity linked to the given pay-frequency key.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByLUPayFrequency";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// False when no activity used that pay frequency.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKCreatedBy(int vintFK)
		{
			// Deletes every activity with the given created-by key.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByCreatedBy";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// False when no row was deleted for that key.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKAssignedTo(int vintFK)
		{
			// Deletes every activity with the given assigned-to key.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByAssignedTo";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// False when the key had no assigned activities to remove.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKOwner(int vintFK)
		{
			// Deletes every activity with the given owner key.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByOwner";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// False when nothing with that owner was deleted.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		public Boolean DeleteByFKLUActivityGroup(int vintFK)
		{
			// Deletes every activity in the given activity group, sending the key as @lngFK like
			// the other foreign-key deletes.
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConn = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection objConn = new clsConnection();
				blnSuccess = objConn.GetConnectionString(ref strConn);
				SqlConnection conn = new SqlConnection(strConn);

				////Delete the rows
				SqlCommand cmdDelete = new SqlCommand();
				cmdDelete.CommandType = CommandType.StoredProcedure;
				strProcName = "spDeleteByFKForActivityByLUActivityGroup";
				cmdDelete.CommandText = strProcName;
				cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmdDelete.Connection = conn;
				conn.Open();

				using (conn) intRowsAffected = cmdDelete.ExecuteNonQuery();

				// False when the group had no activities to delete; a failed delete raises an
				// exception instead.
				if (intRowsAffected == 0)
				{
					blnSuccess = false;
				}

				conn.Close(); //close the connection
			}
			catch (SqlException sx)
			{
				blnSuccess = false;
				throw sx;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
	}
}
