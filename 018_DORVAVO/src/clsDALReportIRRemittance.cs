/*
 * Creates, reads, updates and deletes IR remittance report rows through named stored procedures,
 * moving data between SQL Server and the typed tblReportIRRemittanceDataTable. Most methods open a
 * private connection from clsConnection's string, run one command and close the connection in a
 * finally block, so it is released even when the command throws. The InsertRow and UpdateRow
 * overloads that take a connection and a transaction run instead on the caller's open connection
 * inside the caller's transaction. They leave opening, committing, rolling back and closing to the
 * caller. Values for inserts and updates are placed on the command by
 * clsDALReportIRRemittanceParameter.SetParameter, and errors are rethrown rather than reported as
 * false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so every call is independent and one instance can serve any number of
    /// calls.
    /// </summary>
    public class clsDALReportIRRemittance
    {
        #region "Standard Code"
        //Select
        //1
        public bool SelectRow(int vintPK, ref
        dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            // SelectRow loads the row keyed by vintPK through spSelect1ReportIRRemittance. The
            // table is passed by ref but never reassigned, so rows are added to the caller's own
            // instance.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                // The flag starts as GetConnectionString's result, and later steps can only turn
                // it to false. A false here therefore carries through to the return even when rows
                // are found.
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelect1ReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                // The inner try/finally closes the connection whether Load succeeds or throws. The
                // exception then reaches the outer catch blocks and is rethrown to the caller.
                try
                {
                    // Load merges incoming rows into the existing contents, matching by primary
                    // key where the table defines one, so the count below covers the whole table.
                    // For example, a table passed in with 2 rows yields true even if the key
                    // matched nothing.
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                // Because every failure is rethrown, a caller sees false only for an empty result,
                // never for an error.
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        //3
        public bool SelectRows(ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            // SelectRows runs spSelectAllReportIRRemittance with no filter. False means the table
            // is still empty after loading.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelectAllReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                try
                {
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        //4
        public bool DeleteRow(int vintPK)
        {
            // DeleteRow removes the row keyed by vintPK. A key that matches nothing is not an
            // error: the procedure affects 0 rows and the method returns false.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDelete1ReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCmd.Connection = objSQLCn;
                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    // Only an exact count of 0 gives false. ExecuteNonQuery reports -1 when no
                    // count is returned, and that case still yields true.
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        //5
        public bool DeleteRows()
        {
            // DeleteRows clears the whole table through spDeleteAllReportIRRemittance. Running it
            // on a table that is already empty returns false.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDeleteAllReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    // The count is the total removed, for example 12 for a table of 12 rows, so
                    // any non-empty table gives true.
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        //8
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted)
        {
            // InsertRow adds one row on its own connection and hands back the new key through
            // rintPKRowJustInserted. That argument is left unchanged if an exception is raised
            // before the assignment.
            bool blnOpSucceed = true;
            string strStoredProc = "";

            //Setup The Connection
            string strConnectionString = "";

            // The helper is created outside the try, so an exception from its constructor does not
            // pass through the catch blocks below.
            clsDALReportIRRemittanceParameter objclsDatatransferPBSFilesParameters = new clsDALReportIRRemittanceParameter();

            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spInsertReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                // SetParameter receives the command by ref together with the Insert mode. It must
                // run before execution so that the procedure gets every value it expects.
                objclsDatatransferPBSFilesParameters.SetParameter(ref objSQLCmd, vdrReportIRRemittance, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = objSQLCn;

                //Open connection and get the new row's primary key
                objSQLCn.Open();
                try
                {
                    // ExecuteScalar returns the first column of the first row the procedure
                    // outputs. The unboxing cast needs a boxed int. No row (null), DBNull or
                    // another numeric type such as decimal raises an exception, which is rethrown.
                    rintPKRowJustInserted = (int)objSQLCmd.ExecuteScalar();
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            // Nothing after the connection string step turns the flag false, so a completed insert
            // returns whatever GetConnectionString reported.
            return blnOpSucceed;
        }

        //9
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload joins the caller's transaction. rcnn must already be open and rtrn
            // must belong to it, or ExecuteScalar throws. The method never opens, closes, commits
            // or rolls back, so the inserted row stays uncommitted until the caller commits rtrn.
            bool blnOpSucceed = true;

            string strStoredProc = "";
            clsDALReportIRRemittanceParameter objclsDatatransferPBSFilesParameters = new clsDALReportIRRemittanceParameter();
            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spInsertReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objclsDatatransferPBSFilesParameters.SetParameter(ref objSQLCmd, vdrReportIRRemittance, clsEnum.enmSQLOperation.Insert);
                objSQLCmd.Connection = rcnn;
                // SqlClient requires the command's Transaction to be set when its connection has a
                // pending local transaction. Without this line, execution fails.
                objSQLCmd.Transaction = rtrn;

                // The same cast rule applies as in the other insert overload. On failure the
                // exception is rethrown without a rollback, so rolling back rtrn is the caller's
                // choice.
                rintPKRowJustInserted = (int)objSQLCmd.ExecuteScalar();
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            // There is no connection string step here, so the result is true whenever no exception
            // occurs.
            return blnOpSucceed;
        }


        //10
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance)
        {
            // UpdateRow writes the row's values through spUpdateReportIRRemittance on its own
            // connection. False means the procedure changed no rows.
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALReportIRRemittanceParameter objclsDatatransferPBSFilesParameters = new clsDALReportIRRemittanceParameter();
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spUpdateReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                // The Update mode distinguishes this call from the insert path, which uses the
                // same helper.
                objclsDatatransferPBSFilesParameters.SetParameter(ref objSQLCmd, vdrReportIRRemittance, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    // A count above 1 still counts as success, because only a count of exactly 0
                    // changes the result.
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        //11
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update, with the same contract as the transactional insert: the caller
            // owns rcnn and rtrn. A zero row count gives false but does not undo earlier work in
            // the transaction.
            bool blnOpSucceed = true;

            string strStoredProc = "";
            int intRowsAffected = 0;
            clsDALReportIRRemittanceParameter objclsDatatransferPBSFilesParameters = new clsDALReportIRRemittanceParameter();
            try
            {
                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spUpdateReportIRRemittance";
                objSQLCmd.CommandText = strStoredProc;
                objclsDatatransferPBSFilesParameters.SetParameter(ref objSQLCmd, vdrReportIRRemittance, clsEnum.enmSQLOperation.Update);
                objSQLCmd.Connection = rcnn;
                objSQLCmd.Transaction = rtrn;

                // The command runs inside rtrn, so the count reflects changes not yet committed.
                intRowsAffected = objSQLCmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnOpSucceed = false;
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }
        #endregion

        #region "Specific Code"

        /// <summary>
        /// Loads rows whose pay frequency foreign key equals vintFK. As with the other selects,
        /// rows are added to the caller's table, so clearing it beforehand is up to the caller.
        /// </summary>
        public bool SelectByFKLUPayFrequency(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelectByFKForReportIRRemittanceByLUPayFrequency";
                objSQLCmd.CommandText = strStoredProc;
                // Each of the foreign key selects and deletes sends its key as @lngFK. Which
                // column is filtered depends only on the procedure name.
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                try
                {
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// Same pattern, keyed by company through spSelectByFKForReportIRRemittanceByCompany. A
        /// company with no report rows gives false, not an exception.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelectByFKForReportIRRemittanceByCompany";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                try
                {
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// Tax year variant. The int is sent unchanged with no range check, and any value the
        /// procedure finds no rows for yields false.
        /// </summary>
        public bool SelectByFKLUTaxYear(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelectByFKForReportIRRemittanceByLUTaxYear";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                try
                {
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// User variant of the foreign key select. It follows the same rule of returning false on
        /// an empty table.
        /// </summary>
        public bool SelectByFKUser(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spSelectByFKForReportIRRemittanceByUser";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;

                //Open The Connection And Fill The DataTable
                objSQLCn.Open();
                try
                {
                    rdtReportIRRemittance.Load(objSQLCmd.ExecuteReader());
                    if (rdtReportIRRemittance.Rows.Count == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// Deletes every row that references the given pay frequency, in one command. It runs on
        /// its own connection outside any caller's transaction, so its effect stands even if the
        /// caller later rolls back other work.
        /// </summary>
        public bool DeleteByFKLUPayFrequency(int vintFK)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDeleteByFKForReportIRRemittanceByLUPayFrequency";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;
                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    // False here only means nothing referenced vintFK. A count of 5 returns true
                    // just as a count of 1 does.
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// Company variant of the foreign key delete. It returns false when the company has no
        /// report rows.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDeleteByFKForReportIRRemittanceByCompany";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;
                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// Tax year variant of the foreign key delete, with the same zero-count rule.
        /// </summary>
        public bool DeleteByFKLUTaxYear(int vintFK)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDeleteByFKForReportIRRemittanceByLUTaxYear";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;
                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        /// <summary>
        /// User variant. Errors raised by the procedure, such as a constraint violation, arrive as
        /// SqlException and are rethrown.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnOpSucceed = true;
            string strStoredProc = "";
            //Setup The Connection
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objclsConnection = new clsConnection();
                blnOpSucceed = objclsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLCn = new SqlConnection(strConnectionString);

                SqlCommand objSQLCmd = new SqlCommand();
                objSQLCmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProc = "spDeleteByFKForReportIRRemittanceByUser";
                objSQLCmd.CommandText = strStoredProc;
                objSQLCmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCmd.Connection = objSQLCn;
                //Open The Connection And Execute The Command
                objSQLCn.Open();
                try
                {
                    intRowsAffected = objSQLCmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnOpSucceed = false;
                    }
                }
                finally
                {
                    // Closing in finally releases the connection even if ExecuteNonQuery throws.
                    objSQLCn.Close();
                }
            }
            catch (SqlException ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOpSucceed = false;
                throw ex;
            }
            return blnOpSucceed;
        }

        #endregion

    }
}
