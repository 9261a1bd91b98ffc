/*
 * Reads, deletes, inserts and updates rows of a company four-week table through stored procedures,
 * with one public method per procedure. Most methods build their own connection from the string
 * that clsConnection.GetConnectionString fills, open it, run one command and close it. The insert
 * and update overloads that take a caller's connection and transaction instead run inside that
 * transaction. Select methods load results into a typed data table passed by reference and return
 * false when that table ends with no rows; update and single-key delete methods return false when
 * no row was affected. Exceptions are rethrown rather than turned into a false result.
 */
#region NameSpaces

using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

#endregion

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so instances share nothing between calls; each method creates its own
    /// clsConnection, command and, outside the transaction overloads, its own connection.
    /// </summary>
    public class clsDALCompanyFourWeek
    {
        public bool SelectCompanyFourWeekByCompanyWeekNumber(int vintFK, int lngMonthNumber, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                // The lookup result becomes the method's provisional result, so a false here
                // survives even if rows are loaded later, since nothing below sets the flag back
                // to true.
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                // A new SqlConnection is built on each call; with SqlClient's default pooling,
                // Open reuses a pooled physical connection when the connection string matches.
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                // With StoredProcedure, CommandText holds only the procedure name and parameters
                // are matched by name, so the order of the Add calls below does not matter.
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spxSelectCompanyFourWeekByCompanyWeekNumber";
                mcmdSelectCommand.CommandText = mstrCommandName;
                {
                    mcmdSelectCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    mcmdSelectCommand.Parameters.Add("@lngWeekNumber", SqlDbType.Int).Value = lngMonthNumber;
                }
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                // Load merges the reader's rows into whatever the table already holds, matching on
                // the table's primary key if it has one, so the count below includes rows present
                // before the call; an empty table passed in makes false mean that nothing matched.
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                // Zero rows is reported as false, not as an exception; the connection is still
                // closed on this path.
                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                // The exception reaches the caller, so SQL and other errors raised inside the try
                // come back as exceptions, not as a false return.
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Sends a due date and a company key to spxSelectNextCompany4WeekByDate and loads what it
        /// returns into rdtCompanyFourWeek; which row counts as next is decided by the procedure.
        /// Result rules match the other select methods: false on a failed connection lookup or on a
        /// table that is empty after loading.
        /// </summary>
        public bool SelectNextByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);     
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spxSelectNextCompany4WeekByDate";
                mcmdSelectCommand.CommandText = mstrCommandName;
                {
                    // SqlDbType.DateTime has a narrower range than .NET DateTime, so
                    // DateTime.MinValue or a similarly early date raises an error when the command
                    // executes, and that error is rethrown below.
                    mcmdSelectCommand.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
                    mcmdSelectCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                }
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }   
     
        /// <summary>
        /// Same shape as SelectNextByFKCompanyAndDate but calls spxSelectLastCompany4WeekByDate
        /// with the same two parameters, so the two methods differ only in which rows the procedure
        /// picks relative to the date.
        /// </summary>
        public bool SelectLastByFKCompanyAndDate(int vintFKCompany, DateTime vdtmDueDate, ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spxSelectLastCompany4WeekByDate";
                mcmdSelectCommand.CommandText = mstrCommandName;
                {
                    mcmdSelectCommand.Parameters.Add("@dtmDate", SqlDbType.DateTime).Value = vdtmDueDate;
                    mcmdSelectCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                }
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }        
 
        /// <summary>
        /// Loads the row whose primary key is vintPK through spSelect1CompanyFourWeek. For example,
        /// a vintPK with no matching row adds nothing, and if the table was empty beforehand the
        /// method returns false.
        /// </summary>
        public bool SelectRow(int vintPK,
                              ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spSelect1CompanyFourWeek";
                mcmdSelectCommand.CommandText = mstrCommandName;
                {
                   mcmdSelectCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;   
                 
                }
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Loads every row spSelectAllCompanyFourWeek returns, passing no parameters; an empty
        /// result with an empty table gives false, which signals no data rather than an error.
        /// </summary>
        public bool SelectRows(
            ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spSelectAllCompanyFourWeek";
                mcmdSelectCommand.CommandText = mstrCommandName;
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Deletes by primary key through spDelete1CompanyFourWeek and judges success from the
        /// affected-row count that ExecuteNonQuery returns.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            int mintRowsAffected = 0;
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdDeleteCommand = new SqlCommand();
                mcmdDeleteCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spDelete1CompanyFourWeek";
                mcmdDeleteCommand.CommandText = mstrCommandName;
                {
                    mcmdDeleteCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;                                    
                }
                mcmdDeleteCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                mintRowsAffected = mcmdDeleteCommand.ExecuteNonQuery();
                // A count of 0 means nothing was deleted; for example, deleting the same key a
                // second time returns false. A procedure running with SET NOCOUNT ON makes
                // ExecuteNonQuery return -1, which passes this check as success.
                if (mintRowsAffected == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Runs spDeleteAllCompanyFourWeek with no parameters; on a table that is already empty the
        /// affected count is 0, so the method returns false even though the call succeeded.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            int mintRowsAffected = 0;
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdDeleteCommand = new SqlCommand();
                mcmdDeleteCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spDeleteAllCompanyFourWeek";
                mcmdDeleteCommand.CommandText = mstrCommandName;
                mcmdDeleteCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                mintRowsAffected = mcmdDeleteCommand.ExecuteNonQuery();
                if (mintRowsAffected == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Inserts one row through spInsertCompanyFourWeek on a connection it opens and closes
        /// itself, and hands the new key back through rintPKRowJustInserted. No affected-row check
        /// is made, so after a normal run the result is false only when the connection string
        /// lookup reports failure.
        /// </summary>
        public bool InsertRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek,
                              ref int rintPKRowJustInserted)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            clsDALCompanyFourWeekParameter cmp = new clsDALCompanyFourWeekParameter();
            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdInsertCommand = new SqlCommand();
                mcmdInsertCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spInsertCompanyFourWeek";
                mcmdInsertCommand.CommandText = mstrCommandName;
                   
                // No parameters are added in this method; the command is passed by reference to
                // SetParameter along with the row and the Insert operation.
                cmp.SetParameter(ref mcmdInsertCommand,
                                    vdrCompanyFourWeek,clsEnum.enmSQLOperation.Insert);

                mcmdInsertCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                // ExecuteScalar returns the first column of the procedure's first result row. The
                // unboxing cast needs that value to be a boxed int, so a null, DBNull or decimal
                // value throws instead of producing a key.
                rintPKRowJustInserted = (int)mcmdInsertCommand.ExecuteScalar();
                mcnnADONetCon.Close();
              
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

/* same as the above method but pass the connection and transaction objects*/
        public bool InsertRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek,
                             ref int rintPKRowJustInserted,
                             ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload uses the caller's connection and transaction: rcnn must already be
            // open and rtrn must belong to it. The method neither opens, commits, rolls back nor
            // closes either one, so the insert persists only when the caller commits rtrn.
            bool blnRetValue = true;
            string mstrCommandName = "";

            clsDALCompanyFourWeekParameter cmp = new clsDALCompanyFourWeekParameter();
            try
            {
               
                SqlCommand mcmdInsertCommand = new SqlCommand();
                mcmdInsertCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spInsertCompanyFourWeek";
                mcmdInsertCommand.CommandText = mstrCommandName;

                cmp.SetParameter(ref mcmdInsertCommand,
                                    vdrCompanyFourWeek, clsEnum.enmSQLOperation.Insert);
                mcmdInsertCommand.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is that transaction, so this must
                // be set together with Connection.
                mcmdInsertCommand.Transaction = rtrn;                
                // The scalar must be an int here as well, just as in the standalone insert, or the
                // cast throws and the exception is rethrown.
                rintPKRowJustInserted = (int)mcmdInsertCommand.ExecuteScalar();
    
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Updates one row through spUpdateCompanyFourWeek after SetParameter is given the command,
        /// the row and the Update operation. Returns false when the procedure reports zero affected
        /// rows or when the connection lookup fails.
        /// </summary>
        public bool UpdateRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            int mintRowsAffected = 0;
            string mstrOConnectionString = "";

            clsDALCompanyFourWeekParameter cmp = new clsDALCompanyFourWeekParameter();
            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdUpdateCommand = new SqlCommand();
                mcmdUpdateCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spUpdateCompanyFourWeek";
                mcmdUpdateCommand.CommandText = mstrCommandName;

                  cmp.SetParameter(ref mcmdUpdateCommand,
                                           vdrCompanyFourWeek,clsEnum.enmSQLOperation.Update); 
             
                mcmdUpdateCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                mintRowsAffected = mcmdUpdateCommand.ExecuteNonQuery();
                // Same affected-count rule as DeleteRow, including -1 under SET NOCOUNT ON
                // counting as success.
                if (mintRowsAffected == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Transactional counterpart of UpdateRow that runs on the caller's open rcnn inside rtrn
        /// and leaves commit, rollback and closing to the caller. There is no connection lookup
        /// here, so false comes only from a zero affected-row count, which a caller can use to
        /// decide whether to roll back rtrn.
        /// </summary>
        public bool UpdateRow(dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek,
                            ref SqlConnection rcnn ,ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            int mintRowsAffected = 0;

            clsDALCompanyFourWeekParameter cmp = new clsDALCompanyFourWeekParameter();
            try
            {
                
                SqlCommand mcmdUpdateCommand = new SqlCommand();
                mcmdUpdateCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spUpdateCompanyFourWeek";
                mcmdUpdateCommand.CommandText = mstrCommandName;

                cmp.SetParameter(ref mcmdUpdateCommand,
                                         vdrCompanyFourWeek, clsEnum.enmSQLOperation.Update);

                mcmdUpdateCommand.Connection = rcnn; 
                mcmdUpdateCommand.Transaction = rtrn;                 
                mintRowsAffected = mcmdUpdateCommand.ExecuteNonQuery();
                if (mintRowsAffected == 0)
                {
                    blnRetValue = false;
                }
                
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

       
        /// <summary>
        /// Loads the rows that spSelectByFKForCompanyFourWeekByCompany returns for company key
        /// vintFK. The row check counts the whole table, so a table that already held rows returns
        /// true even when the company has none.
        /// </summary>
        public bool SelectByFKCompany(int vintFK,
                                 ref dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdSelectCommand = new SqlCommand();
                mcmdSelectCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spSelectByFKForCompanyFourWeekByCompany";
                mcmdSelectCommand.CommandText = mstrCommandName;
                {
                   mcmdSelectCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;   
                 
                }
                mcmdSelectCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                rdtCompanyFourWeek.Load(mcmdSelectCommand.ExecuteReader());

                if (rdtCompanyFourWeek.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            } 
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Removes the company's rows through spDeleteByFKForCompanyFourWeekByCompany in one call.
        /// The affected count covers them all, so for example three removed rows return true and a
        /// company with no rows returns false, unless the procedure suppresses counts and the
        /// result is -1.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnRetValue = true;
            string mstrCommandName = "";
            int mintRowsAffected = 0;
            string mstrOConnectionString = "";

            try
            {
                clsConnection conConnection = new clsConnection();
                blnRetValue = conConnection.GetConnectionString(
                    ref mstrOConnectionString);
                SqlConnection mcnnADONetCon =
                    new SqlConnection(mstrOConnectionString);
                SqlCommand mcmdDeleteCommand = new SqlCommand();
                mcmdDeleteCommand.CommandType = CommandType.StoredProcedure;
                mstrCommandName = "spDeleteByFKForCompanyFourWeekByCompany";
                mcmdDeleteCommand.CommandText = mstrCommandName;
                {
                    mcmdDeleteCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;                                    
                }
                mcmdDeleteCommand.Connection = mcnnADONetCon;
                mcnnADONetCon.Open();
                mintRowsAffected = mcmdDeleteCommand.ExecuteNonQuery();
                if (mintRowsAffected == 0)
                {
                    blnRetValue = false;
                }
                mcnnADONetCon.Close();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
    }        
}
