/*
 * Reads and writes employee benefit-in-kind records in SQL Server through stored procedures, with
 * overloads that take either a typed DataTable or row, or a list or object of
 * Lists.Table.EmployeeBenefitInKind. Most methods get a connection string from clsConnection, open
 * their own connection, run one command and close it. The overloads that take a connection and a
 * transaction run inside a unit of work the caller has already opened and still owns. The
 * list-returning selects share PopulateList, which maps each reader row onto a new object. Results
 * come back two ways: a bool that is false when nothing was found or changed, and exceptions,
 * which every catch block rethrows after setting the flag.
 */
using System;
using System.Data;

namespace DORVAVO
{
    /// <summary>
    /// The class has no fields, so one instance can serve any number of calls in any order. Each
    /// method creates its own clsConnection and, for writes, its own
    /// clsDALEmployeeBenefitInKindParameter, so no state carries over from one call to the next.
    /// </summary>
    public class clsDALEmployeeBenefitInKind
    {
        /// <summary>
        /// Runs the caller's command and appends one object per result row to the list. The command
        /// must already have an open connection assigned. Rows already in the list are kept, so the
        /// callers' Count test also counts them: a list passed in with 2 items and a query
        /// returning none gives Count 2 and a true result. The reader stays open until the
        /// connection closes, so no other command can run on that connection in between unless MARS
        /// is enabled.
        /// </summary>
        public bool PopulateList(ref System.Data.SqlClient.SqlCommand rcmd, ref System.Collections.Generic.List<Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
        {

            // Starts true and changes only inside the catch blocks, which rethrow. A caller
            // therefore sees either true or an exception, never false, from this method.
            bool functionReturnValue = true;

            try
            {
                // ExecuteReader throws InvalidOperationException if rcmd has no connection or the
                // connection is closed; that exception goes to the general catch below.
                System.Data.SqlClient.SqlDataReader drEmployeeBenefitInKind = rcmd.ExecuteReader();
                while (drEmployeeBenefitInKind.Read())
                {
                    Lists.Table.EmployeeBenefitInKind objEmployeeBenefitInKind = new Lists.Table.EmployeeBenefitInKind();
                    // Columns are looked up by name, so a result set missing any of these names
                    // throws IndexOutOfRangeException. Every direct cast also throws
                    // InvalidCastException on a NULL value, because the reader returns DBNull
                    // rather than null.
                    objEmployeeBenefitInKind.lngPKEmployeeBenefitInKind = (int)drEmployeeBenefitInKind["lngPKEmployeeBenefitInKind"];
                    objEmployeeBenefitInKind.lngFKEmployee = (int)drEmployeeBenefitInKind["lngFKEmployee"];
                    // The type value arrives as a plain int here. It is the same number that
                    // SelectByEnumBenefitInKindType and the combined select take as their filter.
                    objEmployeeBenefitInKind.lngenmBenefitInKindType = (int)drEmployeeBenefitInKind["lngenmBenefitInKindType"];
                    // An unboxing cast needs the exact CLR type, so both value columns must be SQL
                    // float, which maps to double. A decimal, money or real column fails here even
                    // though the number would fit.
                    objEmployeeBenefitInKind.dblValue1 = (double)drEmployeeBenefitInKind["dblValue1"];
                    objEmployeeBenefitInKind.dblValue2 = (double)drEmployeeBenefitInKind["dblValue2"];
                    // Uses ToString instead of a cast, so a NULL description does not throw the
                    // way the cast columns do.
                    objEmployeeBenefitInKind.strBenefitInKindDescription = drEmployeeBenefitInKind["strBenefitInKindDescription"].ToString();
                    // Both timestamps must be SQL datetime or datetime2 columns. A datetimeoffset
                    // or date-as-text column fails the cast.
                    objEmployeeBenefitInKind.dtmCreated = (DateTime)drEmployeeBenefitInKind["dtmCreated"];
                    objEmployeeBenefitInKind.dtmUpdated = (DateTime)drEmployeeBenefitInKind["dtmUpdated"];
                    objEmployeeBenefitInKind.dblAnnualTaxableBenefit = (double)drEmployeeBenefitInKind["dblAnnualTaxableBenefit"];
                    // The flag must be a SQL bit column to unbox as bool; an int 0/1 column would
                    // throw.
                    objEmployeeBenefitInKind.blnStopPayrollingBenefit = (bool)drEmployeeBenefitInKind["blnStopPayrollingBenefit"];
                    // The object is added only after every field has been read. A failing column
                    // therefore leaves no half-filled item behind, though the items added for
                    // earlier rows stay in the list.
                    rlsEmployeeBenefitInKind.Add(objEmployeeBenefitInKind);
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                // The false assignment above never reaches a caller, because the exception is
                // rethrown. Callers must handle exceptions as well as a false return.
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;

            }
            // Reached only when the loop finishes without an exception, so the value here is
            // always true.
            return functionReturnValue;

        }
        /// <summary>
        /// Selects a row from the database using the table's primary key.
        /// </summary>
        /// <param name="vintPK">The value of the primary key.</param>
        /// <param name="rdtEmployeeBenefitInKind">A reference to a strongly typed dataset containing the
        /// details of the selected row.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
        {
            // The flag is set true at once and then replaced by GetConnectionString's result.
            // After that, only the empty-result test can turn it false. A false return therefore
            // means either that the connection string lookup reported failure or that no row
            // matched.
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection))
                {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spSelect1EmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                // The parameter name must match the procedure's declared parameter; a mismatch
                // surfaces as a SqlException when the command runs.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds the result to whatever the table already holds. Rows present before
                // the call therefore count toward the test below.
                rdtEmployeeBenefitInKind.Load(cmd.ExecuteReader());
                // A key with no matching row leaves Rows.Count at 0 when the table started empty,
                // so the method returns false without throwing. Callers tell "not found" from
                // "failed" by whether an exception arrived.
                if (rdtEmployeeBenefitInKind.Rows.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                // Close is only reached on success. An exception skips it, and the using block
                // then closes the connection.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                System.Data.DataRow[] DataRow = rdtEmployeeBenefitInKind.GetErrors();
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Returns a strongly typed list of objects.
        /// </summary>
        public bool SelectRow(int vintPK, ref System.Collections.Generic.List<Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
        {
            // Same flow as the DataTable overload, but the rows are mapped into plain objects by
            // PopulateList instead of a DataTable.
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                // Its result is the return value unless the list turns out empty; for example,
                // true here and one matching row gives true.
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection))
                {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spSelect1EmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // PopulateList needs the connection already opened by the line above, and it
                // appends to the caller's list rather than replacing it. The list is a reference
                // type, so the appends would reach the caller even without ref.
                PopulateList(ref cmd, ref rlsEmployeeBenefitInKind);
                // An empty list passed in with a key that matches nothing gives Count 0 and false.
                // A list that already held items makes this test pass regardless of the query.
                if (rlsEmployeeBenefitInKind.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                // Close runs only on the normal path. The using block still disposes the
                // connection if PopulateList throws.
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }


        /// <summary>
        /// Selects all rows from the database.
        /// </summary>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool SelectRows(ref Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // The procedure takes no parameters, so nothing is added to cmd.Parameters before
                // execution.
                strStoredProcedure = "spSelectAllEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                // Every row the procedure returns is loaded into the table in one pass, so memory
                // use grows with the size of the table.
                rdtEmployeeBenefitInKind.Load(cmd.ExecuteReader());
                // An empty database table gives 0 rows and a false return even though the query
                // itself succeeded.
                if (rdtEmployeeBenefitInKind.Rows.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                System.Data.DataRow[] DataRow = rdtEmployeeBenefitInKind.GetErrors();
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Returns a strongly typed list of objects.
        /// </summary>
        public bool SelectRows(ref System.Collections.Generic.List<Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
        {
            // The list counterpart of SelectRows: the same procedure, with each row mapped through
            // PopulateList.
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection))
                {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spSelectAllEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                // The whole result is read into objects before the connection is closed below.
                // Objects in the list do not depend on the connection afterwards.
                PopulateList(ref cmd, ref rlsEmployeeBenefitInKind);
                // For example, 5 rows in the table and an empty list passed in give Count 5 and
                // true; no rows gives false.
                if (rlsEmployeeBenefitInKind.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }



        /// <summary>
        /// Deletes the record matching the passed key from the database
        /// </summary>
        /// <param name="vintPK">Primary Key to be deleted</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool DeleteRow(int vintPK)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            // Stays 0 unless ExecuteNonQuery completes, and the exception path never reads it.
            int intAffected = 0;
            functionReturnValue = true;

            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spDelete1EmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the row count the procedure reports. Deleting an
                // existing key gives 1, while a key already gone gives 0. If the procedure turns
                // row counting off, the value is -1, which passes the test below as success.
                intAffected = cmd.ExecuteNonQuery();
                // Only exactly 0 counts as failure, so a delete that reports 2 rows, for example,
                // still returns true.
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }


        /// <summary>
        /// Deletes all the records from the table.
        /// </summary>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool DeleteRows()
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            int intAffected = 0;
            functionReturnValue = true;

            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // No key or filter is sent: the procedure is expected to remove every row, and
                // nothing here asks for confirmation.
                strStoredProcedure = "spDeleteAllEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                // An already empty table gives 0 and a false return although nothing failed, while
                // removing 12 rows gives 12 and true.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Inserts a row into the database - returning the primary key of the inserted row
        /// </summary>
        /// <param name="vdrEmployeeBenefitInKind">A reference to a dataset row that contains the data to be inserted</param>
        /// <param name="rintPKRowJustInserted">A reference that will be filled with the primary key of the inserted row</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool InsertRow(Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            // Created before the try, so a failure in its constructor escapes without passing
            // through the catch blocks.
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection))
                {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spInsertEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                // The operation value tells SetParameter which kind of statement it is preparing
                // parameters for. The update methods pass Update to the same helper.
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Insert;
                // SetParameter fills the command's parameters from the typed row. cmd is passed by
                // ref, and Connection is assigned only afterwards, so the connection lands on
                // whatever command object the helper leaves in cmd.
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vdrEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row, so the procedure must
                // select the new key as an int. An empty result gives null and the unboxing throws
                // NullReferenceException, while a decimal key of the kind SCOPE_IDENTITY returns
                // throws InvalidCastException.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            // There is no affected-row check on insert. The bool is GetConnectionString's result,
            // and a failed insert shows up as an exception, not as false.
            return functionReturnValue;
        }

        /// <summary>
        /// Inserts a row into the database - returning the primary key of the inserted row
        /// </summary>
        /// <param name="vobjEmployeeBenefitInKind">A Class that contains the data to be inserted</param>
        /// <param name="rintPKRowJustInserted">A reference that will be filled with the primary key of the inserted row</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool InsertRow(Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            // The same parameter helper is used here, but its overload takes the plain object
            // instead of a DataRow. Both overloads feed the same procedure.
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spInsertEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Insert;
                // The object overload of SetParameter is used, so the two InsertRow forms differ
                // only in where the values come from.
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vobjEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = cnn;
                cnn.Open();
                // The new key is written to the caller's variable only if ExecuteScalar and the
                // cast both succeed. On an exception the variable keeps its prior value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Inserts a row into the database - returning the primary key of the inserted row
        /// </summary>
        /// <param name="vdrEmployeeBenefitInKind">A reference to a dataset row that contains the data to be inserted</param>
        /// <param name="rintPKRowJustInserted">A reference that will be filled with the primary key of the inserted row</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool InsertRow(Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;
            try
            {
                // There is no connection string or Open here. rcnn must already be open, and rtrn
                // must be a transaction started on that same connection, or the command fails when
                // it executes.
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spInsertEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Insert;
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vdrEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless Transaction is set to that transaction, so this assignment is
                // required. Commit and rollback stay with the caller.
                cmd.Transaction = rtrn;
                // The key is returned before the caller commits. If the caller later rolls back,
                // the key refers to a row that no longer exists.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            // The connection is neither closed nor disposed here, so the caller can run further
            // commands in the same transaction.
            return functionReturnValue;
        }

        /// <summary>
        /// Inserts a row into the database - returning the primary key of the inserted row
        /// </summary>
        /// <param name="vobjEmployeeBenefitInKind">A Class that contains the data to be inserted</param>
        /// <param name="rintPKRowJustInserted">A reference that will be filled with the primary key of the inserted row</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool InsertRow(Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;
            try
            {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spInsertEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Insert;
                // The object overload of SetParameter is used, so the values come from the plain
                // object instead of a DataRow.
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vobjEmployeeBenefitInKind, enmSQLOperation);

                // The caller's open connection and its transaction are attached together. Several
                // inserts and updates can then share one commit.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // As in the other inserts, the procedure's first returned value must be an int
                // key, or the cast throws.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Updates a row in the database.
        /// </summary>
        /// <param name="vdrEmployeeBenefitInKind">A reference to a datarow containing the data to be updated in the database.</param>
        /// <returns>A boolean value indicating success or failure.
        /// </returns>
        public bool UpdateRow(Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            int intAffected = 0;
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;

            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection))
                {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                // Update rather than Insert, so SetParameter prepares the parameters for an update
                // statement.
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Update;
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vdrEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = cnn;
                cnn.Open();
                // 0 affected means no row matched what the parameters identify, for example a row
                // deleted in the meantime. The result is then false, not an exception.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Updates a row using the class values.
        /// </summary>
        /// <param name="vobjEmployeeBenefitInKind">A EmployeeBenefitInKind class containing the 
        /// data to be updated in the database.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool UpdateRow(Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            int intAffected = 0;
            // The object counterpart of the DataRow update above, with the same procedure and the
            // same affected-row rule.
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;

            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Update;
                // Values are taken from the plain object rather than a DataRow; the rest of the
                // call is identical.
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vobjEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = cnn;
                cnn.Open();
                // As with the DataRow update, 1 affected row gives true and 0 gives false. A -1
                // from a procedure that suppresses counts is treated as success.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;
            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Updates a row in the database.
        /// </summary>
        /// <param name="vdrEmployeeBenefitInKind">A reference to a datarow containing the data to be updated in the database.</param>
        /// <returns>A boolean value indicating success or failure.
        /// </returns>
        public bool UpdateRow(Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            int intAffected = 0;
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;

            try
            {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Update;
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vdrEmployeeBenefitInKind, enmSQLOperation);

                // Runs on the caller's open connection inside the caller's transaction. A false
                // return does not roll anything back; the caller decides whether to commit.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // The row count is taken inside the transaction. A later rollback by the caller
                // undoes the change even though this method returned true.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                functionReturnValue = false;
                // Rethrows the caught exception unchanged, so the caller's handler can roll back
                // rtrn.
                throw;
            }
            catch (Exception)
            {
                functionReturnValue = false;
                throw;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Updates a row using the class values.
        /// </summary>
        /// <param name="vobjEmployeeBenefitInKind">A EmployeeBenefitInKind class containing the 
        /// data to be updated in the database.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool UpdateRow(Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool functionReturnValue = false;
            string strStoredProcedure = "";
            int intAffected = 0;
            clsDALEmployeeBenefitInKindParameter objDALEmployeeBenefitInKindParameter = new clsDALEmployeeBenefitInKindParameter();
            functionReturnValue = true;

            try
            {
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateEmployeeBenefitInKind";
                cmd.CommandText = strStoredProcedure;
                clsEnum.enmSQLOperation enmSQLOperation = clsEnum.enmSQLOperation.Update;
                // The object overload of SetParameter prepares the update parameters from the
                // plain object.
                objDALEmployeeBenefitInKindParameter.SetParameter(ref cmd, vobjEmployeeBenefitInKind, enmSQLOperation);

                cmd.Connection = rcnn;
                // Both the connection and the transaction come from the caller and are left open
                // and uncommitted on return.
                cmd.Transaction = rtrn;
                // The same rule applies as in the other updates: only exactly 0 affected rows
                // gives false, and any SQL error is rethrown for the caller to roll back.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                functionReturnValue = false;
                throw;
            }
            catch (Exception)
            {
                functionReturnValue = false;
                throw;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Selects a row from the database using FKEmployee.
        /// </summary>
        /// <param name="vintFK">The value of the FK.</param>
        /// <param name="rdtEmployeeBenefitInKind">A reference to a strongly typed dataset containing the
        /// details of the selected row.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool SelectByFKEmployee(int vintFK, ref Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // The procedure filters on the employee foreign key rather than the primary key,
                // so the table may receive any number of rows. The test below only tells none from
                // some.
                strStoredProcedure = "spSelectByFKForEmployeeBenefitInKindByEmployee";
                cmd.CommandText = strStoredProcedure;
                // The employee key goes in as @lngFK; for example, an employee with 3 benefit rows
                // adds 3 rows to the table.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                // Rows add to any the table already holds. Loading twice for two employees
                // therefore leaves both sets in one table.
                rdtEmployeeBenefitInKind.Load(cmd.ExecuteReader());
                // An employee with no benefit rows, or a key that matches no employee, gives false
                // without an exception.
                if (rdtEmployeeBenefitInKind.Rows.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                System.Data.DataRow[] DataRow = rdtEmployeeBenefitInKind.GetErrors();
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Returns a strongly typed list of objects.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref System.Collections.Generic.List<Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedure = "spSelectByFKForEmployeeBenefitInKindByEmployee";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                // Appends the employee's rows to the caller's list. Calling it for several
                // employees with one list collects all of them.
                PopulateList(ref cmd, ref rlsEmployeeBenefitInKind);
                // A list already holding items from an earlier call passes this test even when
                // this employee has no rows.
                if (rlsEmployeeBenefitInKind.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Selects a row from the database using Enm.
        /// </summary>
        /// <param name="venm">The value of the Enm.</param>
        /// <param name="rdtEmployeeBenefitInKind">A reference to a strongly typed dataset containing the
        /// details of the selected row.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool SelectByEnumBenefitInKindType(int venm, ref Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // There is no list overload for this filter; results come back only as a
                // DataTable.
                strStoredProcedure = "spSelectByEnumForEmployeeBenefitInKindByBenefitInKindType";
                cmd.CommandText = strStoredProcedure;
                // venm is an int, so a caller holding an enum value must cast it to int before
                // calling.
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeBenefitInKind.Load(cmd.ExecuteReader());
                // A type value used by no row gives 0 rows and false.
                if (rdtEmployeeBenefitInKind.Rows.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                System.Data.DataRow[] DataRow = rdtEmployeeBenefitInKind.GetErrors();
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Deletes the records matching the passed foreign key from the database
        /// </summary>
        /// <param name="vintFK">The value of the FK.</param>
        /// <returns>
        /// A boolean value indicating success or failure.
        /// </returns>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            int intAffected = 0;
            functionReturnValue = true;

            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // Removes every row for the employee in one call and in its own connection,
                // outside any caller transaction.
                strStoredProcedure = "spDeleteByFKForEmployeeBenefitInKindByEmployee";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // The count covers every deleted row: an employee with 3 benefit rows gives 3 and
                // true, and one with none gives 0 and false.
                intAffected = cmd.ExecuteNonQuery();
                if (intAffected == 0)
                {
                    // No rows affected
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                functionReturnValue = false;
                throw ex;
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Selects the rows for an employee that have the given benefit in kind type.
        /// </summary>
        /// <param name="vintFK">The value of the employee FK.</param>
        /// <param name="vlngenmBenefitInKindType">The benefit in kind type.</param>
        /// <param name="rdtEmployeeBenefitInKind">A reference to a strongly typed dataset 
        /// containing the details of the selected rows.</param>
        /// <returns>A boolean value indicating success or failure.</returns>
        public bool SelectEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEquals(int vintFK, int vlngenmBenefitInKindType, ref Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
        {
            bool functionReturnValue = false;
            string strStoredProcedure = "";
            string strConnection = "";
            functionReturnValue = true;
            try
            {
                clsConnection clsConnection = new clsConnection();
                functionReturnValue = clsConnection.GetConnectionString(ref strConnection);
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnection);
                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // Filters on both the employee key and the type value in one procedure call. The
                // names here must match the procedure's declared parameters.
                strStoredProcedure = "spxSelectEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEquals";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // Stored procedure parameters are matched by name, so the order of these two Add
                // calls does not matter.
                cmd.Parameters.Add("@lngenmBenefitInKindType", SqlDbType.Int).Value = vlngenmBenefitInKindType;

                cmd.Connection = cnn;
                cnn.Open();
                // Rows add to any already in the table, so the row count below includes them.
                rdtEmployeeBenefitInKind.Load(cmd.ExecuteReader());
                // For example, an employee with two rows of the requested type gives Rows.Count 2
                // and true. The same employee filtered on a type they lack gives 0 and false.
                if (rdtEmployeeBenefitInKind.Rows.Count == 0)
                {
                    // No rows returned
                    functionReturnValue = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException Excep)
            {
                functionReturnValue = false;
                throw Excep;

            }
            catch (Exception ex)
            {
                System.Data.DataRow[] DataRow = rdtEmployeeBenefitInKind.GetErrors();
                functionReturnValue = false;
                throw ex;

            }
            return functionReturnValue;
        }


    }
}
