using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
namespace DORVAVO
{
    /// <summary>
    /// Description: Handles "tblEmployeeCarBenefitInKind". 
    /// Offers methods to select one row, all rows, insert row, update row, delete one row based
    /// on PK, delete all rows.
    /// </summary>
    public class clsDALEmployeeCarBenefitInKind
    {
        /// <summary>
        /// This method selects rows from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// This method is not auto-generated.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintFK = 33;
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumber(vintFK, ref dt))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}     
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");             
        ///		}
        /// }
        /// #region Catch and Finally
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintFK">Sets the foreign key for select by foreign key.</param>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumber(int vintFK, ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The result of GetConnectionString is replaced by the row count check only when
                // that count is zero, so on success this value becomes the return value.
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spxSelectEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumber";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // Load merges the reader into whatever the caller's table already holds, so a
                // table that is not empty can give a nonzero count even when the procedure returns
                // nothing.
                rdtEmployeeCarBenefitInKind.Load(objSqlCommand.ExecuteReader());
                // False means the table has no rows after loading; SQL and other errors are thrown
                // rather than reported as false.
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                // Close is reached only on success; when an exception is thrown the connection is
                // left for garbage collection and is not returned to the pool promptly.
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// This method selects rows from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// This method is not auto-generated.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintFKEmployee = 33;
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		double dblSumOfCarCashEquivalentAndFuelCashEquivalent = 0.0;
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindSumOfCashEquivalentOfCarAndFuel(vintFKEmployee, ref dt, ref dblSumOfCarCashEquivalentAndFuelCashEquivalent))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}     
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");             
        ///		}
        /// }
        /// #region Catch and Finally
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintFKEmployee">Sets the foreign key for select by foreign key.</param>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectEmployeeCarBenefitInKindSumOfCashEquivalentOfCarAndFuel(int vintFKEmployee, ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind, ref double rdblSumOfCarCashEquivalentAndFuelCashEquivalent)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The boolean from GetConnectionString is overwritten later only when the row
                // count is zero, so a false result here can still reach the return value if the
                // table already held rows.
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spxSelectEmployeeCarBenefitInKindCarAndFuelForEmployeeSUM";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // ExecuteScalar returns the first column of the first row; DBNull (when the
                // employee has no rows to sum) or null (when no row comes back) is read as zero.
                // The cast to double throws InvalidCastException for a value of another type such
                // as decimal. That exception is rethrown by the general catch below.
                object objSum = objSqlCommand.ExecuteScalar();
                rdblSumOfCarCashEquivalentAndFuelCashEquivalent = (objSum == null || objSum == DBNull.Value) ? 0 : (double)objSum;
                // The datatable is loaded with the employee's rows, appended to any rows the
                // caller already put in it, so the row count reflects the records behind the sum.
                SelectByFKEmployee(vintFKEmployee, ref rdtEmployeeCarBenefitInKind);
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                // GetErrors is read only into a local that is not used afterwards; the exception
                // is rethrown unchanged in content.
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// This method selects rows from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// This method is not auto-generated.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintFKEmployee = 33;
        ///		string vstrRegistrationNumber = "";
        ///		int vintPKEmployeeCarBenefitInKind = 33;
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber(vintFKEmployee, vstrRegistrationNumber, vintPKEmployeeCarBenefitInKind, ref dt))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}     
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");             
        ///		}
        /// }
        /// #region Catch and Finally
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintFKEmployee">Sets the foreign key for select by foreign key.</param>
        /// <param name="vstrRegistrationNumber">Sets the vehicle for select by foreign key. </param>
        /// <param name="vintPKEmployeeCarBenefitInKind">Sets the primary key, convert from update. </param>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber(int vintFKEmployee, string vstrRegistrationNumber, int vintPKEmployeeCarBenefitInKind, ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spxSelectEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
				// NVarChar with no size lets ADO.NET infer the length from the string; a null
				// string is sent as an unset value, so the caller should pass DBNull or an empty
				// string as the procedure expects.
				objSqlCommand.Parameters.Add("@strRegistrationNumber", SqlDbType.NVarChar).Value = vstrRegistrationNumber;
				// The primary key is passed together with employee and registration, which
				// suggests the procedure uses it to include or exclude that record; the filtering
				// itself is done inside the procedure.
				objSqlCommand.Parameters.Add("@lngPKEmployeeCarBenefitInKind", SqlDbType.Int).Value = vintPKEmployeeCarBenefitInKind;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // Rows are appended to any rows the caller's table already holds.
                rdtEmployeeCarBenefitInKind.Load(objSqlCommand.ExecuteReader());
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// This method selects one row from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintPK = 33;
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectRow(vintPK, ref dt))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}     
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");             
        ///		}
        /// }
        /// #region Catch and Finally
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintPK">Sets the primary key, convert from update. </param>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectRow(int vintPK, ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelect1EmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // One key may still load several rows if the table was not empty on entry.
                rdtEmployeeCarBenefitInKind.Load(objSqlCommand.ExecuteReader());
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// This method selects all rows from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectRows(ref dt))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}     
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");             
        ///		}
        /// }
        /// #region Catch and Finally
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectRows(ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectAllEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // Loads every row the procedure returns in a single call, with no paging.
                rdtEmployeeCarBenefitInKind.Load(objSqlCommand.ExecuteReader());
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Method DeleteRow deletes one row from tblEmployeeCarBenefitInKind. Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintPK = 33;
        ///		objclsDALEmployeeCarBenefitInKind.DeleteRow(vintPK);
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintPK">Sets the primary key, convert from update. </param>
        /// <returns>
        /// Returns false if the delete operation in the database
        /// failed because no row with PK exists.
        /// </returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            string strConn = "";
            int intNoOfAffectedRows = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOperationOK=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDelete1EmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // ExecuteNonQuery counts rows affected by the procedure's statements; if the
                // procedure sets NOCOUNT ON it returns -1, which is not treated as failure here.
                intNoOfAffectedRows = objSqlCommand.ExecuteNonQuery();
                // A missing key gives false rather than an exception.
                if (intNoOfAffectedRows == 0)
                {
                     blnOperationOK=false;
                }
                objSqlConnection.Close();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				// The SQL exception is rethrown, so false is returned only through the
				// affected-row check.
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// Method DeleteRows deletes all rows from tblEmployeeCarBenefitInKind. Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		objclsDALEmployeeCarBenefitInKind.DeleteRows();
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <returns>
        /// Returns false if the delete operation in the database
        /// failed because no rows exist.
        /// </returns>
        public bool DeleteRows()
        {
            bool blnOperationOK=true;
            string strSQL = "";
            string strConn = "";
            int intNoOfAffectedRows = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOperationOK=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteAllEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // On an empty table this returns false, so false here does not mean the command
                // failed.
                intNoOfAffectedRows = objSqlCommand.ExecuteNonQuery();
                if (intNoOfAffectedRows == 0)
                {
                     blnOperationOK=false;
                }
                objSqlConnection.Close();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// This method inserts a new row in the tblEmployeeCarBenefitInKind database table. 
        /// Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow dr = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow();
        ///		int vintPKRowJustInserted = 33;
        ///		if (true == objclsDALEmployeeCarBenefitInKind.InsertRow(dr, ref vintPKRowJustInserted))
        ///		{
        ///			MessageBox.Show ("Row inserted");
        ///		}
        ///		else
        ///		{
        ///			MessageBox.Show ("Insert failed");
        ///		}
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vdrEmployeeCarBenefitInKind">Datarow with data to be inserted in the row.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key of the row just inserted.</param>
        /// <returns>Returns false if the insert failed.</returns>
        public bool InsertRow(dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            string strConn = "";
            clsDALEmployeeCarBenefitInKindParameter objclsDALEmployeeCarBenefitInKindParameter = new clsDALEmployeeCarBenefitInKindParameter();
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOperationOK=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				// Parameters are built from the row for the insert operation; the key column is
				// set by the database and read back below.
				objclsDALEmployeeCarBenefitInKindParameter.SetParameter(ref objSqlCommand, vdrEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Insert);
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // The insert procedure must return the new key as the first column of the first
                // row; the cast to int throws if that value is DBNull, missing, or a numeric type
                // other than int (for example decimal from SCOPE_IDENTITY).
                rintPKRowJustInserted = (int) objSqlCommand.ExecuteScalar();
                objSqlConnection.Close();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// This method inserts a new row in the tblEmployeeCarBenefitInKind database table. 
        /// Starts a stored procedure.
        /// This overload will use the connection that already exists. 
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow dr = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow();
        ///		int vintPKRowJustInserted = 33;
        ///		if (true == objclsDALEmployeeCarBenefitInKind.InsertRow(dr, ref vintPKRowJustInserted, ref vdtmConnection, ref vdtrTransaction))
        ///		{
        ///			MessageBox.Show ("Row inserted");
        ///		}
        ///		else
        ///		{
        ///			MessageBox.Show ("Insert failed");
        ///		}
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vdrEmployeeCarBenefitInKind">Datarow with data to be inserted in the row.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key of the row just inserted.</param>
        /// <param name="rcnn">Passes back the sql connection. </param>
        /// <param name="rtrn">Passes back the sql transaction.</param>
        /// <returns>Returns false if the insert failed.</returns>
        public bool InsertRow(dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            clsDALEmployeeCarBenefitInKindParameter objclsDALEmployeeCarBenefitInKindParameter = new clsDALEmployeeCarBenefitInKindParameter();
            try
            {
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spInsertEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				objclsDALEmployeeCarBenefitInKindParameter.SetParameter(ref objSqlCommand, vdrEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Insert);
                objSqlCommand.Connection=rcnn;
                // SqlCommand requires the Transaction to be set when the connection has a pending
                // local transaction, otherwise ExecuteNonQuery or ExecuteScalar throws.
                objSqlCommand.Transaction=rtrn;
                // Runs on the caller's connection and transaction, which must already be open and
                // paired; the connection is neither opened nor closed here, so ownership and
                // commit or rollback stay with the caller.
                rintPKRowJustInserted = (int) objSqlCommand.ExecuteScalar();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// This method updates a row in the tblEmployeeCarBenefitInKind database table. 
        /// Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow dr = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.UpdateRow(dr))
        ///		{
        ///			MessageBox.Show ("Row updated");
        ///		}
        ///		else
        ///		{
        ///			MessageBox.Show ("Update failed");
        ///		}
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vdrEmployeeCarBenefitInKind">Datarow with data to be inserted in the row.</param>
        /// <returns>Returns false if the update failed.</returns>
        public bool UpdateRow(dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            string strConn = "";
            int intNoOfAffectedRows = 0;
            clsDALEmployeeCarBenefitInKindParameter objclsDALEmployeeCarBenefitInKindParameter = new clsDALEmployeeCarBenefitInKindParameter();
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOperationOK=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				// SetParameter fills the command parameters from the row for an update, so the row
				// must carry the key of the record to change.
				objclsDALEmployeeCarBenefitInKindParameter.SetParameter(ref objSqlCommand, vdrEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Update);
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
				
				
                // Zero affected rows, typically no row matching the key sent by SetParameter, is
                // reported as false rather than as an exception.
                intNoOfAffectedRows = objSqlCommand.ExecuteNonQuery();
                if (intNoOfAffectedRows == 0)
                {
                     blnOperationOK=false;
                }
                objSqlConnection.Close();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// This method updates a row in the tblEmployeeCarBenefitInKind database table.
        /// Starts a stored procedure.
        /// This overload will use the connection that already exists. 
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow dr = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.UpdateRow(dr, ref vdtmConnection, ref vdtrTransaction))
        ///		{
        ///			MessageBox.Show ("Row updated");
        ///		}
        ///		else
        ///		{
        ///			MessageBox.Show ("Update failed");
        ///		}
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vdrEmployeeCarBenefitInKind">Datarow with data to be inserted in the row.</param>
        /// <param name="rcnn">Passes back the sql connection. </param>
        /// <param name="rtrn">Passes back the sql transaction.</param>
        /// <returns>Returns false if the update failed.</returns>
        public bool UpdateRow(dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            int intNoOfAffectedRows = 0;
            clsDALEmployeeCarBenefitInKindParameter objclsDALEmployeeCarBenefitInKindParameter = new clsDALEmployeeCarBenefitInKindParameter();
            try
            {
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spUpdateEmployeeCarBenefitInKind";
				objSqlCommand.CommandText = strSQL;
				objclsDALEmployeeCarBenefitInKindParameter.SetParameter(ref objSqlCommand, vdrEmployeeCarBenefitInKind, clsEnum.enmSQLOperation.Update);
                objSqlCommand.Connection=rcnn;
                objSqlCommand.Transaction=rtrn;
                // Zero affected rows yields false without throwing, so the caller decides whether
                // to roll back the shared transaction. The count can be altered by NOCOUNT or
                // triggers inside the procedure.
                intNoOfAffectedRows = objSqlCommand.ExecuteNonQuery();
                if (intNoOfAffectedRows == 0)
                {
                     blnOperationOK=false;
                }
            }
            #region CatchAndFinally
            catch (SqlException)
            {
				// A bare throw keeps the original stack trace, unlike the throw of a named
				// exception in the other methods, which resets it to this line.
				throw;
            }
            catch (Exception)
            {
                blnOperationOK=false;
				throw;
            }
            #endregion
            return blnOperationOK;
        }
        /// <summary>
        /// This method selects rows from tblEmployeeCarBenefitInKind and passes it back to the datatable.
        /// Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintFK = 33;
        ///		dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable dt = new dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();
        ///		if (true == objclsDALEmployeeCarBenefitInKind.SelectByFKEmployee(vintFK, ref dt))
        ///		{
        ///			MessageBox.Show ("Rows found: " + dt.Rows.Count);
        ///		}
        ///		else
        ///		{
        ///			MessageBox.Show ("No rows found");
        ///		}
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintFK">Sets the foreign key for select by foreign key.</param>
        /// <param name="rdtEmployeeCarBenefitInKind">Passes back the select datatable.</param>
        /// <returns>Returns false if no row found.</returns>
        public bool SelectByFKEmployee(int vintFK, ref dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
        {
            bool blnFound = true;
            string strSQL = "";
            string strConn = "";

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnFound=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spSelectByFKForEmployeeCarBenefitInKindByEmployee";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // Appends to any rows already in the caller's table.
                rdtEmployeeCarBenefitInKind.Load(objSqlCommand.ExecuteReader());
                if (rdtEmployeeCarBenefitInKind.Rows.Count == 0)
                {
                    blnFound = false;
                }
                objSqlConnection.Close();
            }
            catch (SqlException sqlex)
            {
                blnFound = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                DataRow[] drErrors = rdtEmployeeCarBenefitInKind.GetErrors();
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Method DeleteByFKEmployee deletes rows in tblEmployeeCarBenefitInKind based on a foreign key. Starts a stored procedure.
        /// </summary>
        /// <example>
        /// <code>
        /// clsDALEmployeeCarBenefitInKind objclsDALEmployeeCarBenefitInKind = new clsDALEmployeeCarBenefitInKind();
        /// try
        /// {
        ///		int vintFK = 33;
        ///		objclsDALEmployeeCarBenefitInKind.DeleteByFKEmployee(vintFK);
        /// }
        /// #region Catch and Exception
        /// catch (SqlException objException)
        /// {
        ///		 throw clsError.HandleSQLException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// catch (Exception objException)
        /// {
        ///		throw clsError.HandleGeneralException(objException, ref vdtmConnection, ref vdtrTransaction);
        /// }
        /// #endregion
        /// </code>
        /// </example>
        /// <param name="vintFK">Sets the foreign key for select by foreign key.</param>
        /// <returns>
        /// Returns false if the delete operation in the database
        /// failed because the row doesn't exist.
        /// </returns>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnOperationOK=true;
            string strSQL = "";
            string strConn = "";
            int intNoOfAffectedRows = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOperationOK=objclsConnection.GetConnectionString(ref strConn);
                SqlConnection objSqlConnection = new SqlConnection(strConn);
                SqlCommand objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
				strSQL = "spDeleteByFKForEmployeeCarBenefitInKindByEmployee";
				objSqlCommand.CommandText = strSQL;
				objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				
                objSqlCommand.Connection=objSqlConnection;
                objSqlConnection.Open();
                // Deletes every record for the employee; zero affected, meaning the employee has
                // no records, gives false.
                intNoOfAffectedRows = objSqlCommand.ExecuteNonQuery();
                if (intNoOfAffectedRows == 0)
                {
                     blnOperationOK=false;
                }
                objSqlConnection.Close();
            }
            #region CatchAndFinally
            catch (SqlException sqlex)
            {
				throw sqlex;
            }
            catch (Exception ex)
            {
                blnOperationOK=false;
				throw ex;
            }
            #endregion
            return blnOperationOK;
        }
    }
}
