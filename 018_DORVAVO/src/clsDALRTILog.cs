/*
 * Wraps the RTILog table's stored procedures on SQL Server. Each method except the transactional
 * InsertRow and UpdateRow overloads gets a connection string from clsConnection, opens its own
 * SqlConnection in a using block, runs one named procedure and closes the connection. Reads either
 * load rows into a typed tblRTILogDataTable or, for pending submissions, copy reader columns field
 * by field into a list through PopulateList. Most methods return true when the call found or
 * changed something, and false when the result is empty or no row was affected. Catch blocks set
 * false but then rethrow, so database and other errors reach the caller as exceptions rather than
 * as a false result. The class keeps no state, so its methods can be called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{

	/// <summary>
	/// Has no fields. Every call builds its own clsConnection and command, plus a
	/// clsDALRTILogParameter where needed, so one instance can be shared or a new one made per
	/// call.
	/// </summary>
	public class clsDALRTILog
	{
		/// <summary>
		/// Appends to the caller's list one entry per row that the pending-submissions procedure
		/// returns for the given company key and correlation ID. It returns false when the list is
		/// empty afterwards. PopulateList adds without clearing, so a list that already held
		/// entries yields true even when the procedure returned nothing. For example, an empty list
		/// plus a call that returns two rows leaves two entries and returns true.
		/// </summary>
		public bool SelectRowsRTILogPendingSubmissions(ref System.Collections.Generic.List<Lists.StoredProcedure.RTILogPendingSubmissions> rlsRTILogPendingSubmissions, int vlngFKCompany, string vstrRTICorrelationID)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                // A new clsConnection per call supplies the connection string, and nothing is
                // cached between calls.
                clsConnection clsConnection = new clsConnection();
                // The connection-string result becomes the starting return value. A false here
                // lasts to the end even if rows are found, and the method still goes on to use
                // whatever strCnn holds.
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                // The using block disposes the connection even when an exception leaves the block
                // before the explicit Close runs.
                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectRTILogPendingSubmissionsForCompanyByCorrelationID";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vlngFKCompany;
                // NVarChar is added without a size, so SqlClient sizes the parameter from the
                // string it is given.
                cmd.Parameters.Add("@strRTICorrelationID", System.Data.SqlDbType.NVarChar).Value = vstrRTICorrelationID;

                cmd.Connection = cnn;
                cnn.Open();
                // PopulateList only executes the command it receives, so the connection must
                // already be open at this point; that is why Open comes first.
                PopulateList(ref cmd, ref rlsRTILogPendingSubmissions);

                if (rlsRTILogPendingSubmissions.Count == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                // The throw leaves the method before the return, so on an SQL error the caller
                // gets the SqlException rather than a false result.
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }
            // False here means either that the connection string could not be obtained or that the
            // list was empty after loading.
            return functionReturnValue;
        }

        /// <summary>
        /// Runs the command as a reader and turns each row into an RTILogPendingSubmissions, adding
        /// it to the list in the order the procedure returns rows. Each column is read by name with
        /// a direct cast. The result set must therefore contain every listed column with a matching
        /// SQL type, and no NULL in the int, double, DateTime or bool columns. A missing column or
        /// a DBNull value throws, and the rows already added stay in the list. It returns true once
        /// the reader is exhausted, including when there were no rows.
        /// </summary>
        private bool PopulateList(ref SqlCommand rcmd, ref System.Collections.Generic.List<Lists.StoredProcedure.RTILogPendingSubmissions> rlsRTILogPendingSubmissions)
		{
			bool functionReturnValue = true;

            try
            {
                // The reader relies on the open connection that the caller set on the command.
                SqlDataReader dr = rcmd.ExecuteReader();

                while (dr.Read())
                {
                    Lists.StoredProcedure.RTILogPendingSubmissions rsRTILogPendingSubmissions = new Lists.StoredProcedure.RTILogPendingSubmissions();
                    // The int casts are unboxing casts, so the columns must be SQL int; a bigint
                    // or smallint column throws even when the value would fit.
                    rsRTILogPendingSubmissions.lngPKRTILog = (int)dr["lngPKRTILog"];
                    rsRTILogPendingSubmissions.lngFKCompany = (int)dr["lngFKCompany"];
                    rsRTILogPendingSubmissions.lngFKDivision = (int)dr["lngFKDivision"];
                    rsRTILogPendingSubmissions.lngFKDepartment = (int)dr["lngFKDepartment"];
                    rsRTILogPendingSubmissions.lngFKLocation = (int)dr["lngFKLocation"];
                    rsRTILogPendingSubmissions.lngFKEmployee = (int)dr["lngFKEmployee"];
                    // String columns go through ToString instead of a cast, so a NULL arrives as
                    // an empty string rather than throwing.
                    rsRTILogPendingSubmissions.strRTIMessageType = dr["strRTIMessageType"].ToString();
                    // Each DateTime column, including the submitted and response dates, must hold
                    // a value for this cast to succeed.
                    rsRTILogPendingSubmissions.dtmDateCreated = (DateTime)dr["dtmDateCreated"];
                    rsRTILogPendingSubmissions.dtmDateSubmitted = (DateTime)dr["dtmDateSubmitted"];
                    rsRTILogPendingSubmissions.dtmDateResponseReceived = (DateTime)dr["dtmDateResponseReceived"];
                    rsRTILogPendingSubmissions.lngStartPeriod = (int)dr["lngStartPeriod"];
                    rsRTILogPendingSubmissions.lngEndPeriod = (int)dr["lngEndPeriod"];
                    rsRTILogPendingSubmissions.strStatus = dr["strStatus"].ToString();
                    rsRTILogPendingSubmissions.strErrorMessage = dr["strErrorMessage"].ToString();
                    rsRTILogPendingSubmissions.strRTICorrelationID = dr["strRTICorrelationID"].ToString();
                    rsRTILogPendingSubmissions.lngFKLUPayFrequency = (int)dr["lngFKLUPayFrequency"];
                    rsRTILogPendingSubmissions.strPKsOfCompaniesWithSameTaxRef = dr["strPKsOfCompaniesWithSameTaxRef"].ToString();
                    // The dbl fields are read as double, which unboxes only from a SQL float
                    // column; a decimal or money column throws here.
                    rsRTILogPendingSubmissions.dblFPSYTDTax = (double)dr["dblFPSYTDTax"];
                    rsRTILogPendingSubmissions.dblFPSYTDStudentLoan = (double)dr["dblFPSYTDStudentLoan"];
                    rsRTILogPendingSubmissions.dblFPSYTDErNI = (double)dr["dblFPSYTDErNI"];
                    rsRTILogPendingSubmissions.dblFPSYTDEeNI = (double)dr["dblFPSYTDEeNI"];
                    rsRTILogPendingSubmissions.dblFPSYTDLiability = (double)dr["dblFPSYTDLiability"];
                    rsRTILogPendingSubmissions.dblFPSTPTax = (double)dr["dblFPSTPTax"];
                    rsRTILogPendingSubmissions.dblFPSTPStudentLoan = (double)dr["dblFPSTPStudentLoan"];
                    rsRTILogPendingSubmissions.dblFPSTPErNI = (double)dr["dblFPSTPErNI"];
                    rsRTILogPendingSubmissions.dblFPSTPEeNI = (double)dr["dblFPSTPEeNI"];
                    rsRTILogPendingSubmissions.dblFPSTPLiability = (double)dr["dblFPSTPLiability"];
                    rsRTILogPendingSubmissions.dblEPSCISDedn = (double)dr["dblEPSCISDedn"];
                    rsRTILogPendingSubmissions.dblEPSNICHol = (double)dr["dblEPSNICHol"];
                    rsRTILogPendingSubmissions.dblEPSTotalRecovery = (double)dr["dblEPSTotalRecovery"];
                    rsRTILogPendingSubmissions.dblEPSTotalCompensation = (double)dr["dblEPSTotalCompensation"];
                    rsRTILogPendingSubmissions.dtmInactivityFromDate = (DateTime)dr["dtmInactivityFromDate"];
                    rsRTILogPendingSubmissions.dtmInactivityToDate = (DateTime)dr["dtmInactivityToDate"];
                    // The bool cast expects a SQL bit column with a value.
                    rsRTILogPendingSubmissions.blnDeclarationsSubmitted = (bool)dr["blnDeclarationsSubmitted"];
                    
                    // Entries are appended and never replaced, so calling twice with the same list
                    // and the same arguments doubles its contents.
                    rlsRTILogPendingSubmissions.Add(rsRTILogPendingSubmissions);
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }
            // A loop that ends normally always returns true, so the empty-result check is left to
            // the caller, as SelectRowsRTILogPendingSubmissions does.
            return functionReturnValue;
        }


        /// <summary>
        /// Loads the row whose key is vintPK into the caller's typed table and returns false if the
        /// table has no rows afterwards. DataTable.Load merges into what the table already holds,
        /// so pass an empty table when the result should reflect only this key. For example, key 42
        /// with no matching row, passed with an empty table, returns false.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";


            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                System.Data.SqlClient.SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1RTILog";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load reads the whole result into the table. Where the table has a primary key,
                // incoming rows with an existing key merge into that row instead of being added
                // again.
                rdtRTILog.Load(cmd.ExecuteReader());

                // The count includes any rows the table held before the call, not only those just
                // loaded.
                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                
                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Loads every RTILog row the select-all procedure returns into the caller's table. Given
		/// an empty table, false means the procedure returned no rows.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllRTILog";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                // As in SelectRow, rows are merged into the table's existing contents, and the
                // count below covers them all.
                rdtRTILog.Load(cmd.ExecuteReader());
                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Deletes the row with key vintPK through spDelete1RTILog and reports whether the
		/// procedure affected any row.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;


            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1RTILog";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure reports as affected. If
                // the procedure turns row counts off it returns -1, which the zero check below
                // treats as success.
                intRowsAffected = cmd.ExecuteNonQuery();

                // Zero means nothing matched, so deleting the same key twice returns true and then
                // false.
                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Removes every RTILog row through spDeleteAllRTILog. It returns false when no row was
		/// affected, for example when the log was already empty.
		/// </summary>
		public bool DeleteRows()
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllRTILog";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                // The count is the total across every row the procedure removes, so any non-zero
                // value gives true.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {
                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }
            return functionReturnValue;
		}

		/// <summary>
		/// Inserts one row through spInsertRTILog on its own connection and passes the new key back
		/// through rintPKRowJustInserted. No row count is checked, so it returns true whenever no
		/// exception occurs, unless the connection string could not be obtained.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			// The parameter helper copies the typed row's values onto the command, and the
			// operation flag tells it this is an insert.
			clsDALRTILogParameter dalParam = new clsDALRTILogParameter();


			try
			{
				string strCnn = "";
				clsConnection clsConnection = new clsConnection();
				functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection cnn = new SqlConnection(strCnn))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertRTILog";
				cmd.CommandText = strSQL;
				// Parameters must be set before the command runs; SetParameter adds them to the
				// command passed by ref.
				dalParam.SetParameter(ref cmd, vdrRTILog, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar yields the first column of the first row the procedure returns.
				// The unboxing cast needs a non-null SQL int, so a NULL, an empty result or a
				// decimal value throws, and the ref key then keeps the value the caller passed in.
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();

				cnn.Close();
				}
			}
			catch (SqlException exSQL)
			{

				functionReturnValue = false;
				throw exSQL;
			}
			catch (Exception exException)
			{
				functionReturnValue = false;
				throw exException;
			}
			return functionReturnValue;
		}

		/// <summary>
		/// Performs the same insert as the overload above, but inside the caller's connection and
		/// transaction so it commits or rolls back together with other work. The caller owns both
		/// objects: rcnn must already be open and rtrn must have been begun on it. This method
		/// neither opens nor closes the connection, and neither commits nor rolls back.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstRTILog.tblRTILogRow vdrRTILog, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			clsDALRTILogParameter dalParam = new clsDALRTILogParameter();


            try
            {
                // A new command is created for each call; only the connection and the transaction
                // come from the caller.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertRTILog";
                cmd.CommandText = strSQL;
                dalParam.SetParameter(ref cmd, vdrRTILog, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending transaction to carry
                // that same transaction; without this line the execute throws.
                cmd.Transaction = rtrn;
                // If this throws, nothing is rolled back here, and the caller decides what happens
                // to rtrn.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }

            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }
            return functionReturnValue;
		}

		/// <summary>
		/// Writes a typed row back through spUpdateRTILog on its own connection. It returns false
		/// when the procedure reports zero affected rows.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstRTILog.tblRTILogRow vdrRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;
			clsDALRTILogParameter dalParam = new clsDALRTILogParameter();


			try
			{
				string strCnn = "";
				clsConnection clsConnection = new clsConnection();
				functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

				using (SqlConnection cnn = new SqlConnection(strCnn))
				{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateRTILog";
				cmd.CommandText = strSQL;
				// This is the same helper InsertRow uses, here told that the operation is an
				// update.
				dalParam.SetParameter(ref cmd, vdrRTILog, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				// A procedure that suppresses row counts makes this -1, which passes the zero
				// check as success.
				intRowsAffected = cmd.ExecuteNonQuery();

				// Zero affected rows gives false but does not throw, so callers must check the
				// return value to notice that no row changed.
				if (intRowsAffected == 0)
				{
					functionReturnValue = false;
				}
				cnn.Close();
				}
			}
			catch (SqlException exSQL)
			{

				functionReturnValue = false;
				throw exSQL;
			}
			catch (Exception exException)
			{
				functionReturnValue = false;
				throw exException;
			}
			return functionReturnValue;
		}

		/// <summary>
		/// Transactional form of UpdateRow. It uses rcnn and rtrn as given, without opening or
		/// closing them. It returns false on zero affected rows without rolling back, leaving that
		/// choice to the caller.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstRTILog.tblRTILogRow vdrRTILog, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;
			clsDALRTILogParameter dalParam = new clsDALRTILogParameter();


            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateRTILog";
                cmd.CommandText = strSQL;
                dalParam.SetParameter(ref cmd, vdrRTILog, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // The command runs on the caller's transaction, so its effect stays uncommitted
                // until the caller commits rtrn.
                intRowsAffected = cmd.ExecuteNonQuery();

                // A false result here leaves rtrn active, and the caller can still continue or
                // roll back.
                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }
            return functionReturnValue;
		}

		public bool SelectByFKCompany(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByCompany";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // As in the other loads, rows merge into the table's existing contents, so the
                // caller should clear it first when only this company's rows are wanted.
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same pattern as SelectByFKCompany, passing a division key to the division procedure.
		/// </summary>
		public bool SelectByFKDivision(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByDivision";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same pattern as SelectByFKCompany, passing a department key to the department procedure.
		/// </summary>
		public bool SelectByFKDepartment(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByDepartment";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same pattern as SelectByFKCompany, passing a location key to the location procedure.
		/// </summary>
		public bool SelectByFKLocation(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByLocation";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same pattern as SelectByFKCompany, passing an employee key to the employee procedure.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByEmployee";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same pattern as SelectByFKCompany, passing an LUPayFrequency key to its procedure.
		/// </summary>
		public bool SelectByFKLUPayFrequency(int vintFK, ref Datasets.Standard.dstRTILog.tblRTILogDataTable rdtRTILog)
		{
			bool functionReturnValue = true;
			string strSQL = "";

            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForRTILogByLUPayFrequency";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtRTILog.Load(cmd.ExecuteReader());

                if (rdtRTILog.Rows.Count == 0)
                {
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Deletes log rows for one company key through spDeleteByFKForRTILogByCompany. It returns
		/// true when at least one row was affected. For example, if the first call removes three
		/// rows it returns true, and an identical second call that affects nothing returns false.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByCompany";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count covers every row the procedure reports, so a multi-row delete passes
                // the zero check as long as at least one row went.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same as DeleteByFKCompany, passing a division key to the division delete procedure.
		/// </summary>
		public bool DeleteByFKDivision(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByDivision";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same as DeleteByFKCompany, passing a department key to the department delete procedure.
		/// </summary>
		public bool DeleteByFKDepartment(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByDepartment";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same as DeleteByFKCompany, passing a location key to the location delete procedure.
		/// </summary>
		public bool DeleteByFKLocation(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByLocation";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same as DeleteByFKCompany, passing an employee key to the employee delete procedure.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByEmployee";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            return functionReturnValue;
		}

		/// <summary>
		/// Same as DeleteByFKCompany, passing an LUPayFrequency key to its delete procedure.
		/// </summary>
		public bool DeleteByFKLUPayFrequency(int vintFK)
		{
			bool functionReturnValue = true;
			string strSQL = "";
			int intRowsAffected = 0;



            try
            {
                string strCnn = "";
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strCnn);

                using (SqlConnection cnn = new SqlConnection(strCnn))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForRTILogByLUPayFrequency";
                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // As in the other deletes, a -1 from a procedure that suppresses row counts is not
                // zero and so reads as success.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    functionReturnValue = false;
                }

                cnn.Close();
                }
            }
            catch (SqlException exSQL)
            {

                functionReturnValue = false;
                throw exSQL;
            }
            catch (Exception exException)
            {
                functionReturnValue = false;
                throw exException;
            }

            // Reached only when no exception was thrown. False here means the connection string
            // could not be obtained or no row was affected.
            return functionReturnValue;
		}
	}
}
