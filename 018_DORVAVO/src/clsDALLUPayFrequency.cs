/*
 * Reads and writes pay frequency lookup records through SQL Server stored procedures. Each public
 * method builds a stored-procedure SqlCommand and then either loads the result into a typed
 * DataTable the caller passes by reference, runs a non-query, or reads a scalar key. Methods
 * without a connection argument get a connection string from clsConnection, open their own
 * SqlConnection and close it after the call. The Insert and Update overloads that take a
 * connection and transaction instead run on the caller's open connection and leave it open.
 * Exceptions are rethrown to the caller, and a false return signals an empty result or an
 * unaffected row.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, and each method creates its own connection helper, command and connection,
    /// so an instance carries no state between calls.
    /// </summary>
    public class clsDALLUPayFrequency
    {
        public bool SelectMostPopularPayFrequency(ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtMostPopularPayFrequency,
            int vintFKCompany,
            int vintFKDivision,
            int vintFKDepartment,
            int vintFKLocation,
            int vintPKEmployee)
        {
            // Starts true, is replaced by the GetConnectionString result, and is only ever set to
            // false afterwards. A false connection-string lookup therefore makes the method return
            // false even when rows are loaded.
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                // The connection string comes back through the ref argument, and its boolean
                // result becomes the provisional return value.
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                // Each call opens its own connection rather than sharing one, and SqlClient
                // pooling reuses the physical connection underneath.
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                // With StoredProcedure, CommandText is taken as a procedure name and parameters
                // travel as named arguments, not as SQL text.
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spxSelectPayMostPopularPayFrequency";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The test is > 0 rather than != 0, so negative ids are treated like zero and
                // omitted.
                if (vintFKCompany > 0)
                {
                    sqlSelectCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                }

                if (vintFKDivision > 0)
                {
                    sqlSelectCommand.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vintFKDivision;
                }

                if (vintFKDepartment > 0)
                {
                    sqlSelectCommand.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vintFKDepartment;
                }

                if (vintFKLocation > 0)
                {
                    sqlSelectCommand.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vintFKLocation;
                }

                if (vintPKEmployee > 0)
                {
                    sqlSelectCommand.Parameters.Add("@lngPKEmployee", SqlDbType.Int).Value = vintPKEmployee;
                }

                sqlSelectCommand.Connection = sqlConnection;
                // The connection must be open before ExecuteReader, because the command only has
                // it assigned on the line above.
                sqlConnection.Open();

                // DataTable.Load appends to, or merges with, whatever rows the table already
                // holds, and consumes the reader's first result set.
                rdtMostPopularPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                // Rows.Count includes rows the table held before this call, so a non-empty table
                // passed in yields true even when the procedure returns nothing. Only an empty
                // table passed in makes this an accurate test of whether the procedure returned
                // rows.
                if (rdtMostPopularPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                // Reached only when every earlier step succeeded; any exception jumps straight to
                // the catch blocks below.
                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                // Database errors go back to the caller as exceptions rather than as a false
                // return, so callers must handle SqlException themselves.
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                // Any other failure, such as a type mismatch while loading into the typed table,
                // is likewise rethrown.
                blnSuccessful = false;
                throw exException;

            }

            // True only when GetConnectionString reported success and the table ended with at
            // least one row.
            return blnSuccessful;
        }
        /// <summary>
        /// Loads the key-field view for all pay frequencies through a parameterless procedure. Any
        /// ordering of the rows comes from the procedure, not from this method.
        /// </summary>
        public bool SelectRowsForKeyFields(ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                // The square brackets quote the procedure name as a SQL Server identifier, which
                // CommandText accepts for a procedure call.
                strSQLOperation = "[spxSelectLUPayFrequencyKeyFieldsOrderByPK]";
                sqlSelectCommand.CommandText = strSQLOperation;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                // As in the other loaders, the caller's table receives the rows, and rows it
                // already held stay in it.
                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }
        /// <summary>
        /// Looks up records by description text and loads them into the key-field view table, from
        /// whose rows the caller reads the key. It returns false when nothing matches, provided the
        /// table was empty beforehand.
        /// </summary>
        public bool SelectPKFromDescription(ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency,
                                                String vstrPayFrequencyDescription)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "[spxSelectLUPayFrequencyPKFromDescription]";
                sqlSelectCommand.CommandText = strSQLOperation;

                // NVarChar with no size lets the parameter size be inferred from the value. A null
                // string leaves Value null, which SqlClient treats as not supplied, so the
                // procedure uses its default or fails; sending SQL NULL needs DBNull.Value.
                sqlSelectCommand.Parameters.Add("@strPayFrequencyDescription", SqlDbType.NVarChar).Value = vstrPayFrequencyDescription;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }
        /// <summary>
        /// Same lookup shape as SelectPKFromDescription, but it matches on the pay frequency text
        /// and fills the full tblLUPayFrequency table type.
        /// </summary>
        public bool SelectPKFromPayFrequency(ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency,
                                                String vstrPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "[spxSelectLUPayFrequencyPKFromPayFrequency]";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The null rule described for the description lookup applies to vstrPayFrequency
                // as well.
                sqlSelectCommand.Parameters.Add("@strPayFrequency", SqlDbType.NVarChar).Value = vstrPayFrequency;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }
        /// <summary>
        /// Loads the records the procedure selects for one company into the caller's
        /// tblLUPayFrequency table.
        /// </summary>
        public bool SelectLUPayFrequencyInOperationForCompany(Int32 vintPKCompany, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spxSelectLUPayFrequencyInOperationForCompany";
                sqlSelectCommand.CommandText = strSQLOperation;

                // Unlike the optional filters in SelectMostPopularPayFrequency, the company id is
                // always sent, so 0 or a negative id reaches the procedure unchanged.
                sqlSelectCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Same shape as SelectLUPayFrequencyInOperationForCompany; only the procedure name
        /// differs, so which rows come back is decided entirely in the database.
        /// </summary>
        public bool SelectLUPayFrequencyWithSalaryAndNoHoursForCompany(Int32 vintPKCompany, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spxSelectLUPayFrequencyWithSalaryAndNoHoursForCompany";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The company id is sent unconditionally, so an id of 0 is passed to the procedure
                // rather than omitted.
                sqlSelectCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Fills a view-shaped typed table, so the procedure's result columns must load into that
        /// table's schema; a failure there surfaces through the generic catch.
        /// </summary>
        public bool SelectLUPayFrequencyInOperationForCompanyWithMaxPeriod(Int32 vintPKCompany, ref dstxCompanyPayFrequenciesInOperationWithMaxPeriod.vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable rdtPayFrequencies)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spxSelectLUPayFrequencyInOperationAndMaxPayPeriodForCompany";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The company id is always sent, including 0.
                sqlSelectCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vintPKCompany;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtPayFrequencies.Load(sqlSelectCommand.ExecuteReader());
                if (rdtPayFrequencies.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                // GetErrors returns the rows that have row errors set, which a Load that breaks
                // the typed table's constraints can leave behind. The result is kept in a local,
                // and the original exception is still rethrown.
                var result = rdtPayFrequencies.GetErrors();
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// The ref table parameter lacks the r prefix used elsewhere, but the method behaves like
        /// the other loaders. It fills the caller's table for one company and returns false when
        /// the table ends up empty.
        /// </summary>
        public bool SelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany(Int32 vintFKCompany, ref dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable dtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany";
                sqlSelectCommand.CommandText = strSQLOperation;

                // This procedure takes the company as @lngFKCompany, while the other company
                // methods use @lngPKCompany. The parameter name must match the procedure's
                // declaration exactly.
                sqlSelectCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                dtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.Load(sqlSelectCommand.ExecuteReader());
                if (dtEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Fetches one record by primary key into the caller's table. A missing key gives false
        /// rather than an exception, provided the table was empty beforehand.
        /// </summary>
        public bool SelectRow(int vintPK,
                        ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spSelect1LUPayFrequency";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The key is always sent, so 0 or a negative value reaches the procedure as is.
                sqlSelectCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                var result = rdtLUPayFrequency.GetErrors();
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Loads every pay frequency record with no filter; an empty lookup table yields false.
        /// </summary>
        public bool SelectRows(ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spSelectAllLUPayFrequency";
                sqlSelectCommand.CommandText = strSQLOperation;

                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                var result = rdtLUPayFrequency.GetErrors();
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes one record by primary key and reports false when the procedure affects no rows,
        /// for example when nothing matched the key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";
            int intRowsAffected = 0;

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlCommandDelete = new SqlCommand();
                sqlCommandDelete.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spDelete1LUPayFrequency";
                sqlCommandDelete.CommandText = strSQLOperation;

                sqlCommandDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                sqlCommandDelete.Connection = sqlConnection;
                sqlConnection.Open();

                // ExecuteNonQuery returns the total rows affected by the procedure's statements,
                // or -1 when the procedure turns off row counts. Since -1 is not 0, that case
                // counts as success here.
                intRowsAffected = sqlCommandDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }
            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }
            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes every record through a parameterless procedure. When the table is already empty,
        /// zero rows are affected and the call reports false.
        /// </summary>
        public bool DeleteRows()
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";
            int intRowsAffected = 0;

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlCommandDelete = new SqlCommand();
                sqlCommandDelete.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spDeleteAllLUPayFrequency";
                sqlCommandDelete.CommandText = strSQLOperation;

                sqlCommandDelete.Connection = sqlConnection;
                sqlConnection.Open();

                // The same -1 rule applies: a procedure that suppresses row counts is reported as
                // success.
                intRowsAffected = sqlCommandDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }
            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }
            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Adds a record from a typed row and writes the new key to rintPKRowJustInserted. Affected
        /// rows are not checked, so when nothing throws, the return value is just the
        /// connection-string lookup result.
        /// </summary>
        public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";
            // The parameter helper turns the row's columns into command parameters; the Insert
            // operation passed below tells it which column set to add.
            clsDALLUPayFrequencyParameter obj_DALParameter = new clsDALLUPayFrequencyParameter();


            try
            {
                clsConnection obj_Con = new clsConnection();
                blnSuccessful = obj_Con.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlCommandInsert = new SqlCommand();
                sqlCommandInsert.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spInsertLUPayFrequency";
                sqlCommandInsert.CommandText = strSQLOperation;

                obj_DALParameter.SetParameter(ref sqlCommandInsert,
                                                vdrLUPayFrequency,
                                                clsEnum.enmSQLOperation.Insert);

                sqlCommandInsert.Connection = sqlConnection;
                sqlConnection.Open();

                // ExecuteScalar returns the first column of the first row the procedure selects,
                // and it must be a boxed int. Null (no row), DBNull or another numeric type such
                // as decimal makes the cast throw, which is rethrown and leaves
                // rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)sqlCommandInsert.ExecuteScalar();

                sqlConnection.Close();

            }
            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }
            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Inserts within the caller's work: the caller supplies an open connection and its
        /// transaction and stays responsible for commit, rollback and closing. No connection string
        /// is read, so the method returns true unless an exception is thrown.
        /// </summary>
        public bool InsertRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency, ref int rintPKRowJustInserted,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            clsDALLUPayFrequencyParameter obj_DALParameter = new clsDALLUPayFrequencyParameter();


            try
            {
                // No connection is created or opened here; the command is bound to rcnn below,
                // which must already be open.
                SqlCommand sqlCommandInsert = new SqlCommand();
                sqlCommandInsert.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spInsertLUPayFrequency";
                sqlCommandInsert.CommandText = strSQLOperation;

                obj_DALParameter.SetParameter(ref sqlCommandInsert,
                                                vdrLUPayFrequency,
                                                clsEnum.enmSQLOperation.Insert);

                sqlCommandInsert.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending local transaction to
                // carry that transaction; otherwise ExecuteScalar throws
                // InvalidOperationException.
                sqlCommandInsert.Transaction = rtrn;

                rintPKRowJustInserted = (int)sqlCommandInsert.ExecuteScalar();
            }
            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }
            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Updates an existing record from a typed row, with SetParameter given the Update
        /// operation so it adds the update column set.
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";
            int intRowsAffected = 0;
            clsDALLUPayFrequencyParameter obj_DALParameter = new clsDALLUPayFrequencyParameter();


            try
            {
                clsConnection obj_Con = new clsConnection();
                blnSuccessful = obj_Con.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlCommandUpdate = new SqlCommand();
                sqlCommandUpdate.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spUpdateLUPayFrequency";
                sqlCommandUpdate.CommandText = strSQLOperation;

                obj_DALParameter.SetParameter(ref sqlCommandUpdate,
                                                vdrLUPayFrequency,
                                                clsEnum.enmSQLOperation.Update);

                sqlCommandUpdate.Connection = sqlConnection;
                sqlConnection.Open();

                // Zero affected rows, such as when no record matches, gives false. A -1 from a
                // procedure that suppresses row counts still counts as success.
                intRowsAffected = sqlCommandUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();

            }
            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }
            catch (Exception exException)
            {
                blnSuccessful = false;
                throw exException;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Updates on the caller's open connection and transaction, both of which stay open
        /// afterwards. False means no rows were affected, and exceptions propagate, leaving commit
        /// or rollback to the caller.
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            int intRowsAffected = 0;
            clsDALLUPayFrequencyParameter obj_DALParameter = new clsDALLUPayFrequencyParameter();


            try
            {
                SqlCommand sqlCommandUpdate = new SqlCommand();
                sqlCommandUpdate.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spUpdateLUPayFrequency";
                sqlCommandUpdate.CommandText = strSQLOperation;

                obj_DALParameter.SetParameter(ref sqlCommandUpdate,
                                                vdrLUPayFrequency,
                                                clsEnum.enmSQLOperation.Update);

                sqlCommandUpdate.Connection = rcnn;
                // The transaction must belong to rcnn, and the command must carry it while that
                // transaction is pending, or execution throws.
                sqlCommandUpdate.Transaction = rtrn;

                intRowsAffected = sqlCommandUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
            }

            catch (SqlException)
            {
                blnSuccessful = false;
                // The bare throw rethrows the caught exception with its original stack trace.
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;

            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects records by the integer lngenm value and fills the caller's table, returning
        /// false when the table stays empty.
        /// </summary>
        public bool SelectByEnumlngenm(
                        int venm,
                        ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            Boolean blnSuccessful = true;
            String strSQLOperation = "";
            String strConnection = "";

            try
            {

                clsConnection obj_Connection = new clsConnection();
                blnSuccessful = obj_Connection.GetConnectionString(ref strConnection);
                SqlConnection sqlConnection = new SqlConnection(strConnection);
                SqlCommand sqlSelectCommand = new SqlCommand();
                sqlSelectCommand.CommandType = CommandType.StoredProcedure;

                strSQLOperation = "spSelectByEnumForLUPayFrequencyBylngenm";
                sqlSelectCommand.CommandText = strSQLOperation;

                // The value is always sent as @lngenm, with no check on its range.
                sqlSelectCommand.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                sqlSelectCommand.Connection = sqlConnection;
                sqlConnection.Open();

                rdtLUPayFrequency.Load(sqlSelectCommand.ExecuteReader());
                if (rdtLUPayFrequency.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }

                sqlConnection.Close();
            }

            catch (SqlException sqlException)
            {
                blnSuccessful = false;
                throw sqlException;
            }

            catch (Exception exException)
            {
                // Same row-error capture as in SelectRows, taken before the exception is rethrown.
                var result = rdtLUPayFrequency.GetErrors();
                blnSuccessful = false;
                throw exException;

            }

            return blnSuccessful;
        }
    }
}
