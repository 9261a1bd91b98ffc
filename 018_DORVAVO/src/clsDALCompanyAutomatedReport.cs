/*
 * Wraps the CompanyAutomatedReport stored procedures so callers can load typed DataTables, insert,
 * update and delete rows. Every method follows the same path: it gets a connection string from
 * clsConnection, builds a stored-procedure SqlCommand, adds parameters, runs it and turns the
 * outcome into a bool. Select methods return false when the filled table has no rows, and delete
 * and update methods return false when zero rows are affected. Database and other exceptions are
 * rethrown to the caller rather than reported as false. The overloads taking a SqlConnection and
 * SqlTransaction leave opening, committing and closing to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
   /// <summary>
   /// Holds no fields, so an instance carries no state between calls and each method builds its own
   /// connection and command objects.
   /// </summary>
   public class clsDALCompanyAutomatedReport
   {
        #region spxSelectCompanyAutomatedReport
        /// <summary>
        /// Passes the company key string, the three flags, the LUPayFrequency key and the section
        /// key unchanged to spxSelectCompanyAutomatedReport and loads the result set into the
        /// caller's typed table.
        /// </summary>
        public bool SelectCompanyAutomatedReportRows(ref dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable rdtCompanyAutomatedReport
            // SPECIAL EMPLOYER START
            , string vstrCompanyPKs
            // SPECIAL EMPLOYER END
            , Boolean vblnFinalReport
            , Boolean vblnCheckingReport
            // ASB START
            , int vintFKLUPayFrequency
            , int vintFKSection
            , Boolean vblnSelectEitherFinalOrCheckingReport)
        // ASB END
        {
            // The connection-string lookup below overwrites this value, so a false from that
            // lookup is returned even when rows are found.
            Boolean blnSuccess = true;

            string strSQLName = "";
            string strConnectionString = "";

            try
            {
                clsConnection cclsConnection = new clsConnection();
                // GetConnectionString fills strConnectionString through the ref argument and
                // returns its own success flag.
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);

                SqlCommand cmd = new SqlCommand();
                // With StoredProcedure as the command type, CommandText holds only the procedure
                // name and the parameters are bound by name.
                cmd.CommandType = CommandType.StoredProcedure;
                // SPECIAL EMPLOYER START
                strSQLName = "[spxSelectCompanyAutomatedReport]";
                // SPECIAL EMPLOYER END
                cmd.CommandText = strSQLName;

                // SPECIAL EMPLOYER START
                cmd.Parameters.Add("@strCompanyPKs", SqlDbType.NVarChar).Value = vstrCompanyPKs;
                // SPECIAL EMPLOYER END
                cmd.Parameters.Add("@blnFinalReport", SqlDbType.Bit).Value = vblnFinalReport;
                // How the final, checking and either-report flags combine is decided inside the
                // procedure; they are only sent here as Bit values.
                cmd.Parameters.Add("@blnCheckingReport", SqlDbType.Bit).Value = vblnCheckingReport;
                cmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vintFKLUPayFrequency;
                cmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vintFKSection;
                cmd.Parameters.Add("@blnSelectEitherFinalOrCheckingReport", SqlDbType.Bit).Value = vblnSelectEitherFinalOrCheckingReport;

                cmd.Connection = cnn;
                // The connection is opened only after every parameter is in place, so a failure
                // while building the command never opens it.
                cnn.Open();

                // DataTable.Load reads the whole result set and closes the reader, so the rows
                // stay in the table after the connection closes.
                rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
                // Rows.Count includes rows already in the table before Load: a table passed in
                // with 3 rows gives true even if the procedure returns none.
                if (rdtCompanyAutomatedReport.Rows.Count == 0)
                {//no return
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // The exception is rethrown, so the caller sees the failure as an exception and a
                // false return only ever means an empty result.
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spxSelectCompanyAutomatedReport

        #region spSelectByPK
        /// <summary>
        /// Runs spSelect1CompanyAutomatedReport with vintPK and loads whatever it returns into the
        /// caller's table; false means the table holds no rows afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable
            rdtCompanyAutomatedReport)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spSelect1CompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                // The key is sent as @lngPK with type Int, which matches the int argument.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();

                // As with the other selects, rows already in the table count toward the check
                // below.
                rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
                if (rdtCompanyAutomatedReport.Rows.Count == 0)
                {//no return
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion spSelectByPK

        #region spSelectAll
        /// <summary>
        /// Loads the full result of spSelectAllCompanyAutomatedReport, which takes no parameters,
        /// into the caller's table.
        /// </summary>
        public bool SelectRows(ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable
         rdtCompanyAutomatedReport)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spSelectAllCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
                // An empty source table gives false here, even though the call itself succeeded.
                if (rdtCompanyAutomatedReport.Rows.Count == 0)
                {//no return
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion spSelectAll

        #region spDeleteByPK
        /// <summary>
        /// Deletes through spDelete1CompanyAutomatedReport and reports success from the
        /// affected-row count, not from any returned data.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spDelete1CompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();

                // ExecuteNonQuery returns the rows affected, or -1 if the procedure suppresses row
                // counts; -1 is not zero, so it would count as success here.
                intRowsAffected = cmd.ExecuteNonQuery();
                // A key with no matching row gives zero affected rows and a false return, with no
                // exception.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion spDeleteByPK

        #region spDeleteAll
        /// <summary>
        /// Runs spDeleteAllCompanyAutomatedReport with no parameters and reports whether any row
        /// was affected.
        /// </summary>
        public bool DeleteRows()
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spDeleteAllCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                // Calling this on an already empty table returns false: 0 rows affected leads
                // straight to this branch.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }

            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
        #endregion spDeleteAll

        #region spInsert
        /// <summary>
        /// /// Method builds SqlCommand object and assigns to SqlCommand Object Property.
        /// </summary>
        /// <param name="dr" > !class Type Object to be passed as Ref parameter.
        /// <see langword="Ref" cref ="dstCompanyAutomatedReport.tblCompanyAutomatedReportRow"/>
        /// </param>
        /// <param name="rintPKRowJustInserted" > primary key of the row just inserted.
        /// <see langword="out" </param>
        /// <returns> true if insert is successful.
        /// <see langword="bool" />
        /// </returns>
        public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow
            vdrCompanyAutomatedReport
            , ref int rintPKRowJustInserted)
        {
            // Uses its own connection, and the command's parameters come from
            // clsDALCompanyAutomatedReportParameter rather than being added here.
            Boolean blnSuccess = true;
            String strSQLName = "";
            string strConnectionString = "";
            clsDALCompanyAutomatedReportParameter cclsDALCompanyAutomatedReportParameter = new clsDALCompanyAutomatedReportParameter();

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spInsertCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                // SetParameter receives the command by ref and the Insert operation, so it must
                // run before execution; the row's values become the procedure's parameters there.
                cclsDALCompanyAutomatedReportParameter.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // The procedure's first column of the first row must be a boxed int: a null result
                // or another numeric type makes this unboxing cast throw, and the exception goes
                // to the caller.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            // No row check follows the insert, so the return reflects only the connection-string
            // lookup; the new key reaches the caller through rintPKRowJustInserted.
            return blnSuccess;
        }
        /// <summary>
        /// Overloaded method to enable independant transaction control
        /// /// Method builds SqlCommand object and assigns to SqlCommand Object Property.
        /// </summary>
        /// <param name="dr" > !class Type Object to be passed as Ref parameter.
        /// <see langword="Ref" cref ="dstCompanyAutomatedReport.tblCompanyAutomatedReportRow"/>
        /// </param>
        /// ///     /// <param name="rcnn" >  Connection class is being passed.
        /// <see langword="ref SqlConnection" />
        /// Caller must open and close connection.
        /// NOTE this is not passed in the DAL ctor like a DAO.  this is action based
        /// </param>
        ///    /// <param name="rtrn" >  Transaction class is being passed.
        /// <see langword="ref SqlTransaction" />
        /// Caller must pass in a transaction that has been initialized but not begun.
        /// hint:  SqlTransaction objSqlTransaction = cnn.BeginTransaction();
        /// caller will rollback and commit transactions based on exceptions and results
        /// </param>
        /// <param name="rintPKRowJustInserted" > PK primary key of the row just inserted.
        /// <see langword="out" </param>
        /// <returns> true if insert is successful.
        /// <see langword="bool" />
        /// </returns>
        public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow
        vdrCompanyAutomatedReport
        , ref int rintPKRowJustInserted
       , ref SqlConnection rcnn
        , ref SqlTransaction rtrn)
        {
            // Does the same insert as the overload above but on the caller's connection, with no
            // connection-string lookup and no Open or Close, so rcnn must already be open.
            Boolean blnSuccess = true;
            String strSQLName = "";
            clsDALCompanyAutomatedReportParameter cclsDALCompanyAutomatedReportParameter = new clsDALCompanyAutomatedReportParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spInsertCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                // The parameters are built exactly as in the self-managed insert, so both
                // overloads send the same values for a given row.
                cclsDALCompanyAutomatedReportParameter.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending transaction to carry
                // that transaction, so omitting this assignment makes execution fail.
                cmd.Transaction = rtrn;

                // If this throws, the exception is rethrown and nothing is rolled back here; that
                // is left to the caller holding rtrn.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }

        #endregion spInsert
        /// <summary>
        /// Method builds SqlCommand object and assigns to SqlCommand Object Property.
        /// </summary>
        /// <param name="dr" > !class Type Object to be passed as Ref parameter.
        /// <see langword="Ref" cref ="dstCompanyAutomatedReport.tblCompanyAutomatedReportRow"/>
        /// </param>
        /// <returns> true if insert is successful.
        /// <see langword="bool" />
        /// </returns>
        #region spUpdateByPK

        public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport)
        {
            // Updates through spUpdateCompanyAutomatedReport using its own connection and reports
            // success from the affected-row count.
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALCompanyAutomatedReportParameter cclsDALCompanyAutomatedReportParameter = new clsDALCompanyAutomatedReportParameter();

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spUpdateCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                // The Update operation is passed so SetParameter builds the parameter set for an
                // update instead of an insert.
                cclsDALCompanyAutomatedReportParameter.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;

                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();

                // A row whose key no longer exists gives zero affected rows and returns false
                // without an exception.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spUpdateByPK

        /// <summary>
        /// Overloaded method to enable independant transaction control
        /// /// /// <param name="dr" > !class Type Object to be passed as Ref parameter.
        /// <see langword="Ref" cref ="dstCompanyAutomatedReport.tblCompanyAutomatedReportRow"/>
        /// </param>
        /// /// <param name="rcnn" >  Connection class is being passed.
        /// <see langword="ref SqlConnection" />
        /// Caller must open and close connection.
        /// NOTE this is not passed in the DAL ctor like a DAO.  this is action based
        /// </param>
        ///    /// <param name="rtrn" >  Transaction class is being passed.
        /// <see langword="ref SqlTransaction" />
        /// Caller must pass in a transaction that has been initialized but not begun.
        /// hint:  SqlTransaction objSqlTransaction = cnn.BeginTransaction();
        /// caller will rollback and commit transactions based on exceptions and results
        /// </param>
        /// <returns> true if insert is successful.
        /// <see langword="bool" />
        /// </returns>
        #region spUpdateByPK

        public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport
       , ref SqlConnection rcnn
        , ref SqlTransaction rtrn)

        {
            // Transactional form of UpdateRow: it uses the caller's open connection and
            // transaction and neither opens, commits nor closes anything.
            Boolean blnSuccess = true;

            String strSQLName = "";
            int intRowsAffected = 0;
            clsDALCompanyAutomatedReportParameter cclsDALCompanyAutomatedReportParameter = new clsDALCompanyAutomatedReportParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spUpdateCompanyAutomatedReport";
                cmd.CommandText = strSQLName;

                cclsDALCompanyAutomatedReportParameter.SetParameter(ref cmd, vdrCompanyAutomatedReport, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // The transaction must belong to rcnn; SqlClient rejects a command whose
                // transaction does not match its connection.
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                // A false here does not undo the transaction; the caller decides whether to commit
                // or roll back.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spUpdateByPK

        #region spSelectByFKForCompanyAutomatedReportByCompany
        /// <summary>
        /// Loads the rows that spSelectByFKForCompanyAutomatedReportByCompany returns for the
        /// Company key vintFK into the caller's table.
        /// </summary>
        public bool SelectByFKCompany(int vintFK
            , ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable
            rdtCompanyAutomatedReport)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spSelectByFKForCompanyAutomatedReportByCompany";
                cmd.CommandText = strSQLName;

                // The foreign key is sent as @lngFK; the sibling select for LUPayFrequency uses
                // the same parameter name with a different procedure.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
                // A key with no reports gives false here, the same result as an unknown key.
                if (rdtCompanyAutomatedReport.Rows.Count == 0)
                {//no return
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spSelectByFKForCompanyAutomatedReportByCompany

        #region spSelectByFKForCompanyAutomatedReportByLUPayFrequency
        /// <summary>
        /// Same pattern as SelectByFKCompany, but it calls the procedure keyed by LUPayFrequency.
        /// </summary>
        public bool SelectByFKLUPayFrequency(int vintFK
            , ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable
            rdtCompanyAutomatedReport)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strSQLName = "spSelectByFKForCompanyAutomatedReportByLUPayFrequency";
                cmd.CommandText = strSQLName;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtCompanyAutomatedReport.Load(cmd.ExecuteReader());
                // As in every select here, rows loaded earlier into the table count toward this
                // check.
                if (rdtCompanyAutomatedReport.Rows.Count == 0)
                {//no return
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spSelectByFKForCompanyAutomatedReportByLUPayFrequency

        #region spDeleteByFKForCompanyAutomatedReportByCompany
        /// <summary>
        /// Deletes through spDeleteByFKForCompanyAutomatedReportByCompany for vintFK, so it may
        /// remove any number of rows.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteByFKForCompanyAutomatedReportByCompany";
                cmd.CommandText = strSQLName;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                // If the key matches 4 rows, 4 comes back and the result is true; if it matches
                // none, 0 comes back and the result is false.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spDeleteByFKForCompanyAutomatedReportByCompany

        #region spDeleteByFKForCompanyAutomatedReportByLUPayFrequency
        /// <summary>
        /// Deletes through spDeleteByFKForCompanyAutomatedReportByLUPayFrequency for vintFK and,
        /// like the Company variant, returns false only when no row is affected.
        /// </summary>
        public bool DeleteByFKLUPayFrequency(int vintFK)
        {
            Boolean blnSuccess = true;

            String strSQLName = "";
            string strConnectionString = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection cclsConnection = new clsConnection();
                blnSuccess = cclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteByFKForCompanyAutomatedReportByLUPayFrequency";
                cmd.CommandText = strSQLName;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();

                // The count covers every row the procedure affects, so a value above zero gives
                // true however many rows were removed.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion spDeleteByFKForCompanyAutomatedReportByLUPayFrequency
   }
}
