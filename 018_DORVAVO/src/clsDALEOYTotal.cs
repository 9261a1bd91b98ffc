using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for end-of-year total records. Every method calls a stored procedure and returns
    /// true or false for "found or changed something". Database and other errors are rethrown to
    /// the caller, not turned into false.
    /// </summary>
    public class clsDALEOYTotal
    {

        #region bespoke DAL functions

        /// <summary>
        /// Loads the totals for one company and one month period into the table passed in. Returns
        /// false when the procedure returns no rows. The rows are added to the table by Load, so
        /// rows already in it stay unless the caller clears it first.
        /// </summary>
        public bool SelectByFKCompanyAndMonthNumber(int vintFK, int vintMonthPeriod, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                // The result of GetConnectionString becomes the return value unless a later step
                // sets it to false.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxSelectByFKForEOYTotalByCompanyAndMonthNumber";
                objCommand.CommandText = strWhereClauseSP;
                // The procedure takes the company key as @lngFK, not @lngFKCompany as in the sum
                // methods. Keep these names as they are, because they must match the procedure's
                // parameter names.
                objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;               
                objCommand.Parameters.Add("@lngMonthPeriod", SqlDbType.Int).Value = vintMonthPeriod;
                objCommand.Connection = objConn;

                objConn.Open();

                //Load dataset with data from database
                rdtEOYTotal.Load(objCommand.ExecuteReader());

                // An empty result is reported as false rather than thrown. Callers must not read
                // Rows[0] when this returns false.
                if (rdtEOYTotal.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                // Close is only reached when no exception occurs.
                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// selects the eps totals Unspent Firstyear Levy, EPS Employment Allowance and IR for a company and month
        /// </summary>
        /// <param name="lngPKCompany"></param>
        /// <param name="intMonthPeriod"></param>
        /// <param name="dblEPSTotal"></param>
        /// <returns></returns>
        public bool SelectEPSTotalsByFKCompanyAndMonthNumber(int lngPKCompany, int intMonthPeriod, ref double dblEPSTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                // The return value is the result of GetConnectionString. An empty or NULL sum
                // still returns true.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxSelectEPSTotalsByFKCompanyAndMonthNumber";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = lngPKCompany;
                objCommand.Parameters.Add("@lngMonthPeriod", SqlDbType.Int).Value = intMonthPeriod;
                objCommand.Connection = objConn;

                objConn.Open();

                // Execute and return the 1x1 result.
                object objEPSTotal = objCommand.ExecuteScalar();

                if (objEPSTotal == null || objEPSTotal == DBNull.Value)
                {

                    //do nowt
                    //If the column sum is NULL as there is NO total for the EPS form being calculated THIS IS OK and should pass through ie. be displayed on EOY screen as 0 rather than NULL...ie. no EPS being paid for the company,period number being passed in so default is 0
                }
                else
                {
                    //Convert from OBJECT valut to DOUBLE
                    dblEPSTotal = Convert.ToDouble(objEPSTotal);
                }
     
                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// selects the sum of eoytotalscumulativeapprenticelevypaid where fkcompany, and a particular monthperiod 
        /// </summary>
        /// <param name="vintFKCompany"></param>
        /// <param name="vintMonthPeriod"></param>
        /// <returns></returns>
        public bool SelectEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM(int vintFKCompany, int vintMonthPeriod, ref double rdblSumOfApprenticeLevyPaid)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxSelectEOYTotalsCumulativeApprenticeLevyPaidByFKCompanyAndMonthNumberSUM";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                objCommand.Parameters.Add("@lngMonthPeriod", SqlDbType.Int).Value = vintMonthPeriod;
                objCommand.Connection = objConn;

                objConn.Open();

                // Execute and return the 1x1 result.
                object objSumPaid = objCommand.ExecuteScalar();
                rdblSumOfApprenticeLevyPaid = (objSumPaid == null || objSumPaid == DBNull.Value) ? 0 : Convert.ToDouble(objSumPaid);

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// selects the sum of EOYTotalsCumulativeApprenticeLevyCredit where fkcompany, and a particular monthperiod 
        /// </summary>
        /// <param name="vintFKCompany"></param>
        /// <param name="vintMonthPeriod"></param>
        /// <returns></returns>
        public bool SelectEOYTotalsCumulativeApprenticeLevyCreditByFKCompanyAndMonthNumberSUM(int vintFKCompany, int vintMonthPeriod, ref double rdblSumOfApprenticeLevyCredit)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxSelectEOYTotalsCumulativeApprenticeLevyCreditByFKCompanyAndMonthNumberSUM";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                objCommand.Parameters.Add("@lngMonthPeriod", SqlDbType.Int).Value = vintMonthPeriod;
                objCommand.Connection = objConn;

                objConn.Open();

                // Execute and return the 1x1 result.
                object objSumCredit = objCommand.ExecuteScalar();
                rdblSumOfApprenticeLevyCredit = (objSumCredit == null || objSumCredit == DBNull.Value) ? 0 : Convert.ToDouble(objSumCredit);

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// when unsetting a company that has soe EPS records, this function resets EmploymentAllowance back to 0.00
        /// </summary>
        /// <param name="vintFKUser"></param>
        /// <param name="rintRecordsUpdated"></param>
        /// <returns></returns>
        public bool UpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
                objCommand.Connection = objConn;

                objConn.Open();

                // ExecuteNonQuery returns the rows affected. If the procedure sets NOCOUNT ON, it
                // returns -1, which this code counts as success.
                rintRecordsUpdated = objCommand.ExecuteNonQuery();

                // Finding no rows to reset is reported as false, not as an error. Callers that
                // unset a company with no EPS allowance will see false here.
                if (rintRecordsUpdated == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// when unsetting a company that has soe EPS records, this function resets IR back to 0.00
        /// </summary>
        /// <param name="vintFKUser"></param>
        /// <param name="rintRecordsUpdated"></param>
        /// <returns></returns>
        public bool UpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vintFKUser;
                objCommand.Connection = objConn;

                objConn.Open();

                // The count is passed back through the ref argument even when it is zero, so
                // callers can tell "nothing to reset" apart from a thrown error.
                rintRecordsUpdated = objCommand.ExecuteNonQuery();

                if (rintRecordsUpdated == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Clears the employment allowance for the periods that the procedure links to vlngPeriod
        /// for the given company. Note that the parameter order is period first, then company.
        /// Returns false when no row changed.
        /// </summary>
        public bool UpdateClearEmploymentAllowanceForProceedingPeriods(int vlngPeriod, int vlngFKCompany, ref int rintRecordsUpdated)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spxUpdateClearEmploymentAllowanceForProceedingPeriods";
                objCommand.CommandText = strWhereClauseSP;
                // The parameter names must match the procedure. @lngPeriod is passed before
                // @lngFKCompany, but binding is by name, so the order here does not matter.
                objCommand.Parameters.Add("@lngPeriod", SqlDbType.Int).Value = vlngPeriod;
                objCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                objCommand.Connection = objConn;

                objConn.Open();

                rintRecordsUpdated = objCommand.ExecuteNonQuery();

                if (rintRecordsUpdated == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        #endregion

        #region CRUP
        /// <summary>
        /// Method to select a single row from EOYTotal table by its primary key.
        /// </summary>
        /// <param name="vintPK">Primary key of the record to get</param>
        /// <param name="rdtEOYTotal">Record returned</param>
        /// <returns></returns>
        public bool SelectRow(int vintPK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spSelect1EOYTotal";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCommand.Connection = objConn;

                objConn.Open();

                //Load dataset with data from database
                rdtEOYTotal.Load(objCommand.ExecuteReader());

                if (rdtEOYTotal.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                // GetErrors reads the row errors of the table after a failed Load, for example a
                // constraint or type mismatch between the procedure and the typed table.
                DataRow[] drErrors = rdtEOYTotal.GetErrors();
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to select all rows from EOYTotal table.  
        /// </summary>
        /// <param name="rdtEOYTotal">Records returned</param>
        /// <returns></returns>
        public bool SelectRows(ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spSelectAllEOYTotal";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Connection = objConn;

                objConn.Open();

                //Load dataset with data from database
                rdtEOYTotal.Load(objCommand.ExecuteReader());

                if (rdtEOYTotal.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEOYTotal.GetErrors();
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to delete a row from EOYTotal table
        /// </summary>
        /// <param name="vintPK">Primary key of the record to delete</param>
        /// <returns></returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSort = "";
            string strConnectionString = "";
            int intRecordsAffected = 0;

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strSort = "spDelete1EOYTotal";
                objCommand.CommandText = strSort;
                objCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objCommand.Connection = objConn;

                objConn.Open();

                //Execute the SQL.  Return the number of rows affected.
                //This should normally be 1, but could be 0 it the delete fails.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to delete all rows from EOYTotal table.
        /// </summary>    
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            string strSort = "";
            int intRecordsAffected = 0;

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strSort = "spDeleteAllEOYTotal";
                objCommand.CommandText = strSort;
                objCommand.Connection = objConn;

                objConn.Open();

                //Execute the SQL.  Return the number of rows affected.
                //This should normally be 1, but could be 0 it the delete fails.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                // This is true for any non-zero count. The comment above about "normally 1" does
                // not apply to a delete-all.
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to insert a row in EOYTotal table.  
        /// </summary>
        /// <param name="vdrEOYTotal">Values to be inserted into the table.</param>
        public bool InsertRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSort = "";
            string strConnectionString = "";
            clsDALEOYTotalParameter efpParams = new clsDALEOYTotalParameter();

            #region Try-catch for concurrency or database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                //Construct objects needed
                SqlConnection objConn = new SqlConnection(strConnectionString);

                //Create a command object and identify it as a stored proc
                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;

                //Associate the correct Insert SP with the SqlCommand
                strSort = "spInsertEOYTotal";
                objCommand.CommandText = strSort;

                //Set the parameters for this SP
                efpParams.SetParameter(ref objCommand, vdrEOYTotal, clsEnum.enmSQLOperation.Insert);

                //Finish Connection
                objCommand.Connection = objConn;

                //----Execution begins
                objConn.Open();

                //Execute and return the identity of row inserted.
                rintPKRowJustInserted = (int)objCommand.ExecuteScalar();

                //----Execution ends
                objConn.Close();

            }
            #region Catch SqlExceptions or Exceptions that are not concurrency
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            #endregion

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Transactional overload. The caller owns rcnn and rtrn: it must open the connection,
        /// begin the transaction, then commit or roll back, and close. Nothing here opens, closes
        /// or commits.
        /// </summary>
        public bool InsertRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSort = "";
            clsDALEOYTotalParameter efpParams = new clsDALEOYTotalParameter();

            #region Try-catch for concurrency or database errors

            try
            {
                //Create a command object and identify it as a stored proc
                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;

                //Associate the correct Insert SP with the SqlCommand
                strSort = "spInsertEOYTotal";
                objCommand.CommandText = strSort;

                //Set the parameters for this SP
                efpParams.SetParameter(ref objCommand, vdrEOYTotal, clsEnum.enmSQLOperation.Insert);

                //Finish Connection
                objCommand.Connection = rcnn;
                // A command run on a connection with a pending local transaction must carry that
                // transaction, or ADO.NET throws InvalidOperationException.
                objCommand.Transaction = rtrn;

                // Execute and return the identity of row inserted.
                rintPKRowJustInserted = (int)objCommand.ExecuteScalar();


            }
            #region Catch SqlExceptions or Exceptions that are not concurrency
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            #endregion

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to update a row which is already present in the EOYTotal table
        /// </summary>
        /// <param name="vdrEOYTotal">New values for the record</param>
        /// <returns></returns>
        public bool UpdateRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal)
        {
            bool blnSuccess = true;
            string strSort = "";
            string strConnectionString = "";
            int intRecordsAffected = 0;
            clsDALEOYTotalParameter efpParams = new clsDALEOYTotalParameter();

            #region Try-catch for concurrency or database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                //Construct objects needed
                SqlConnection objConn = new SqlConnection(strConnectionString);

                //Create a command object and identify it as a stored proc
                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;

                //Associate the correct Update SP with the SqlCommand
                strSort = "spUpdateEOYTotal";
                objCommand.CommandText = strSort;

                //Set the parameters for this SP
                efpParams.SetParameter(ref objCommand, vdrEOYTotal, clsEnum.enmSQLOperation.Update);

                //Finish Connection
                objCommand.Connection = objConn;

                //***Execution begins
                objConn.Open();

                //Execute SQL, Return # rows affected.  This could be 0 if the update fails.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                // Zero rows affected is reported as false, not as a concurrency exception. Callers
                // have to check the result.
                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }

                //--Execution ends
                objConn.Close();

            }
            #region Catch SqlException or general .Net exceptions
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            #endregion

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update. The caller owns the open connection and the transaction and
        /// decides whether to commit when this returns false.
        /// </summary>
        public bool UpdateRow(dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSort = "";
            int intRecordsAffected = 0;
            clsDALEOYTotalParameter efpParams = new clsDALEOYTotalParameter();

            #region Try-catch for concurrency or database errors

            try
            {
                //Create a command object and identify it as a stored proc
                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;

                //Associate the correct Update SP with the SqlCommand
                strSort = "spUpdateEOYTotal";
                objCommand.CommandText = strSort;

                //Set the parameters for this SP
                efpParams.SetParameter(ref objCommand, vdrEOYTotal, clsEnum.enmSQLOperation.Update);

                //Finish Connection
                objCommand.Connection = rcnn;
                // Without this line, running on a connection with an open transaction throws
                // InvalidOperationException.
                objCommand.Transaction = rtrn;

                // Execute SQL, Return # rows affected.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }
            }

            catch (SqlException)
            {
                blnSuccess = false;
                // A bare throw keeps the original stack trace of the exception.
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            #endregion

            return blnSuccess;
        }

        #endregion

        #region Extra functions needed for the new functionality in the EoY totals

        /// <summary>
        /// Method to select a single or multiple rows from EOYTotal with a where clause referencing the FKCompany foreign key column.
        /// </summary>
        /// <param name="vintFK">FKCompany value to search.  Select all records where the FKCompany column has this value in it.</param>
        /// <param name="rdtEOYTotal">Records returned</param>
        /// <returns></returns>
        public bool SelectByFKCompany(int vintFK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spSelectByFKForEOYTotalByCompany";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objCommand.Connection = objConn;

                objConn.Open();

                //Load dataset with data from database
                rdtEOYTotal.Load(objCommand.ExecuteReader());

                if (rdtEOYTotal.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEOYTotal.GetErrors();
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to select a single or multiple rows from EOYTotal with a where clause referencing the FKRTILog foreign key column.
        /// </summary>
        /// <param name="vintFK">FKRTILog value to search.  Select all records where the FKRTILog column has this value in it.</param>
        /// <param name="rdtEOYTotal">Records returned</param>
        /// <returns></returns>
        public bool SelectByFKRTILog(int vintFK, ref dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnSuccess = true;
            string strWhereClauseSP = "";
            string strConnectionString = "";

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strWhereClauseSP = "spSelectByFKForEOYTotalByRTILog";
                objCommand.CommandText = strWhereClauseSP;
                objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
         
                objCommand.Connection = objConn;

                objConn.Open();

                //Load dataset with data from database
                rdtEOYTotal.Load(objCommand.ExecuteReader());

                if (rdtEOYTotal.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEOYTotal.GetErrors();
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to delete a single or multiple rows from EOYTotal with a where clause referencing the FKCompany foreign key column.
        /// </summary>
        /// <param name="vintFK">FKCompany value to search.  Delete all records where the FKCompany column has this value in it.</param>
        /// <returns></returns>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            string strSort = "";
            string strConnectionString = "";
            int intRecordsAffected = 0;

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strSort = "spDeleteByFKForEOYTotalByCompany";
                objCommand.CommandText = strSort;
                objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                
                objCommand.Connection = objConn;

                objConn.Open();

                //Execute the SQL.  Return the number of rows affected.
                //This should normally be 1, but could be 0 it the delete fails.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

        /// <summary>
        /// Method to delete a single or multiple rows from EOYTotal with a where clause referencing the FKRTILog foreign key column.
        /// </summary>
        /// <param name="vintFK">FKRTILog value to search.  Delete all records where the FKRTILog column has this value in it.</param>
        /// <returns></returns>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnSuccess = true;
            string strSort = "";
            string strConnectionString = "";
            int intRecordsAffected = 0;

            #region Try-catch for database errors

            try
            {

                #region Get connection string

                //Get connection string --***ALWAYS PARAMETRIZE***
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);

                #endregion

                SqlConnection objConn = new SqlConnection(strConnectionString);

                SqlCommand objCommand = new SqlCommand();
                objCommand.CommandType = CommandType.StoredProcedure;
                strSort = "spDeleteByFKForEOYTotalByRTILog";
                objCommand.CommandText = strSort;
                objCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objCommand.Connection = objConn;

                objConn.Open();

                //Execute the SQL.  Return the number of rows affected.
                //This should normally be 1, but could be 0 it the delete fails.
                intRecordsAffected = objCommand.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {
                    blnSuccess = false;
                }

                objConn.Close();

            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw (ex);
            }

            #endregion

            return blnSuccess;
        }

     

        #endregion
    }
}
