/*
 * Wraps one table's stored procedures behind methods that return a bool. Each method builds a
 * SqlCommand of type StoredProcedure, names the procedure, adds its parameters, runs it and
 * reports through the bool whether anything was found or changed. The standalone methods get a
 * connection string from clsConnection and open their own SqlConnection for each call, closing it
 * after the command. The two transactional overloads instead run on a connection and transaction
 * the caller supplies, leaving both as they were. Select methods fill a typed DataTable the caller
 * passes by ref, insert and update methods leave parameter building to
 * clsDALLUAEODeductionParameter, and every catch block throws again so failures reach the caller
 * as exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;


namespace DORVAVO
{
    /// <summary>
    /// The class has no fields. Each call creates its own clsConnection and command, and outside
    /// the transactional overloads its own connection too, so an instance carries nothing from one
    /// call to the next and can be reused freely.
    /// </summary>
    public class clsDALLUAEODeduction
    {
        ///<summary>
        ///This sub selects the Table From the DataBase
        ///</summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Starts true, but before any query runs it is replaced by what GetConnectionString
            // returns. On success the only later change is to false when the table ends up empty,
            // so the result reflects both the connection-string lookup and the row count.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                // The connection string comes back through the ref argument and the bool result is
                // kept in blnExists; the code goes on to build the connection without branching on
                // that result.
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spSelect1LUAEODeduction";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The key is sent as a SQL Int named @lngPK. The name has to match the parameter
                // the procedure declares, or the server rejects the call with a SqlException.
                sqlcomSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                // The connection must be opened explicitly before ExecuteReader, because running a
                // reader on a closed connection throws InvalidOperationException.
                sqlconInsight.Open();

                // DataTable.Load adds the rows that come back to whatever the caller's table
                // already holds. If the typed table defines a primary key, an incoming row whose
                // key is already present updates that row instead of adding a second one.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // Count covers every row in the table after the load, including rows the caller
                // had already put there. For example, passing a table that holds 2 rows and
                // getting 0 back leaves Count at 2, so the result stays as GetConnectionString set
                // it.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                // The loaded rows live in the DataTable rather than in the reader, so they stay
                // readable after the connection is closed here.
                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                // Server-side errors such as an unknown procedure, a wrong parameter name or a
                // failed login arrive here and go on to the caller as an exception, not as a false
                // result.
                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                // Any other failure, such as InvalidOperationException from opening the connection
                // or reading the results, reaches the caller the same way.
                throw ex;
            }

            // True means the connection-string call returned true and the table holds at least one
            // row. False means one of those two did not hold.
            return blnExists;
        }

        ///<summary>
        ///This selects the Table From the DataBase
        ///</summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Same flow as SelectRow but with no parameters, so the whole result of the select-all
            // procedure goes into the caller's table.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                // As in SelectRow, this bool becomes the method's result unless the table turns
                // out to be empty after the load.
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spSelectAllLUAEODeduction";

                sqlcomSelect.CommandText = strStoredProcedure;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // Calling this twice with the same table adds the rows a second time unless the
                // typed table defines a primary key. In that case the second load updates the
                // existing rows instead of duplicating them.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // An empty result on a fresh table gives false, which callers read as no rows
                // rather than as an error, since errors arrive as exceptions.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                // Reached only after Load has finished reading the result.
                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Delete the Table From the DataBase
        ///</summary>
        public bool DeleteRow(int vintPK)
        {
            // For deletes, the bool reports whether the procedure changed anything, judged from
            // the count of affected rows rather than from a returned result set.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";
            // Holds the count from ExecuteNonQuery; it starts at 0 but is assigned before it is
            // tested.
            int intRowsaffected = 0;


            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                // A new connection object is made on every call, so nothing is shared between
                // separate delete calls.
                SqlConnection sqlconSQL = new SqlConnection(strConnection);

                SqlCommand sqlcomDelete = new SqlCommand();
                sqlcomDelete.CommandType = CommandType.StoredProcedure;


                // The key parameter added below is the only input this procedure receives.
                strStoredProcedure = "spDelete1LUAEODeduction";

                sqlcomDelete.CommandText = strStoredProcedure;

                // Set the parameters for the database call


                sqlcomDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Set the connection to be used by the command object
                sqlcomDelete.Connection = sqlconSQL;

                // ExecuteNonQuery needs an open connection just as ExecuteReader does; calling it
                // on a closed one throws InvalidOperationException.
                sqlconSQL.Open();

                // ExecuteNonQuery returns the number of rows the procedure affected. If the
                // procedure turns row counting off with NOCOUNT it returns -1 instead, which is
                // not 0 and so leaves blnExists as it was.
                intRowsaffected = sqlcomDelete.ExecuteNonQuery();
                // Only exactly zero gives false. For example, a key that matches no row gives 0
                // and so false, while a count of 1 leaves the value set earlier.
                if (intRowsaffected == 0)
                {
                    blnExists = false;
                }

                // The count has already been captured, so closing here does not affect the result.
                sqlconSQL.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                // The caller sees the SqlException itself, so a missing procedure or a constraint
                // failure is not reported as a plain false.
                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // False here means zero affected rows, or that GetConnectionString returned false.
            return blnExists;
        }

        ///<summary>
        ///This sub Delete the Table From the DataBase
        ///</summary>
        public bool DeleteRows()
        {
            // Runs the delete-all procedure with no parameters. The result is false when the
            // procedure reports 0 affected rows, for example when there was nothing to delete.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";
            int intRowsaffected = 0;


            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                // A false from GetConnectionString carries through to the result unless the
                // affected count is 0, which gives false anyway.
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconSQL = new SqlConnection(strConnection);

                SqlCommand sqlcomDelete = new SqlCommand();
                sqlcomDelete.CommandType = CommandType.StoredProcedure;


                // This procedure takes no parameters, so it runs with only the connection
                // attached.
                strStoredProcedure = "spDeleteAllLUAEODeduction";


                sqlcomDelete.CommandText = strStoredProcedure;


                // Set the connection to be used by the command object
                sqlcomDelete.Connection = sqlconSQL;

                sqlconSQL.Open();

                // With several rows present the count is their number, for example 5, which leaves
                // the result as set by GetConnectionString.
                intRowsaffected = sqlcomDelete.ExecuteNonQuery();
                if (intRowsaffected == 0)
                {
                    blnExists = false;
                }

                // Runs only on the success path, after the count has been read.
                sqlconSQL.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                // Any non-SQL failure is passed to the caller the same way as a SqlException.
                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Inserts the Table From the DataBase
        ///</summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionRow
    vdrLUAEODeduction, ref int rintPKRowJustInserted)
        {
            // No check on the command's result feeds this value, so on success it is exactly what
            // GetConnectionString returned.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";
            // The parameter helper is created before the try block, so a failure while
            // constructing it is not handled by the catch blocks below and goes straight to the
            // caller.
            clsDALLUAEODeductionParameter oclsParameter = new clsDALLUAEODeductionParameter();

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                // The connection string is fetched on each insert, so a change in what
                // clsConnection returns takes effect on the next call.
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconSQL = new SqlConnection(strConnection);

                SqlCommand sqlcomInsert = new SqlCommand();
                sqlcomInsert.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spInsertLUAEODeduction";

                // The command is passed by ref to SetParameter along with the row and the Insert
                // operation value. No parameter is added anywhere else in this method, so every
                // value the insert procedure needs must come from that call.
                sqlcomInsert.CommandText = strStoredProcedure;

                // Set the parameters for the database call


                oclsParameter.SetParameter(ref sqlcomInsert, vdrLUAEODeduction, clsEnum.enmSQLOperation.Insert);

                // Set the connection to be used by the command object
                sqlcomInsert.Connection = sqlconSQL;

                // The connection is opened only after the parameters are set, so a failure in
                // SetParameter never leaves an open connection behind.
                sqlconSQL.Open();

                // ExecuteScalar returns the first column of the first row the procedure selects,
                // and the unboxing cast requires it to be a boxed int. A null, a DBNull or another
                // numeric type such as decimal throws, and that exception goes on to the caller.
                // The new key is written to the caller's ref variable only when the cast succeeds.
                rintPKRowJustInserted = (int)sqlcomInsert.ExecuteScalar();

                // By this point the new key has already been copied into rintPKRowJustInserted.
                sqlconSQL.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // The bool does not say whether a row was inserted; the key in rintPKRowJustInserted,
            // or an exception, is what shows that.
            return blnExists;
        }

        ///<summary>
        ///This sub Inserts the Table From the DataBase -- TRANSACTIONS
        ///</summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Works on the caller's connection and transaction and never opens, closes, commits or
            // rolls back either. The caller therefore decides when the insert becomes permanent
            // and must keep rcnn open for the whole call.
            bool blnExists = true;
            string strStoredProcedure = "";

            // Built the same way as in the standalone insert, so both overloads send the procedure
            // the same parameters for the same row.
            clsDALLUAEODeductionParameter oclsParameter = new clsDALLUAEODeductionParameter();

            try
            {

                // No clsConnection is used here, so no connection string is involved and the
                // result stays true unless an exception is thrown.
                SqlCommand sqlcomInsert = new SqlCommand();
                sqlcomInsert.CommandType = CommandType.StoredProcedure;


                // The same procedure as the standalone overload; the only difference is which
                // connection and transaction it runs on.
                strStoredProcedure = "spInsertLUAEODeduction";

                sqlcomInsert.CommandText = strStoredProcedure;

                // Set the parameters for the database call


                oclsParameter.SetParameter(ref sqlcomInsert, vdrLUAEODeduction, clsEnum.enmSQLOperation.Insert);

                // Set the connection to be used by the command object
                sqlcomInsert.Connection = rcnn;

                //USE TRANSACTION
                sqlcomInsert.Transaction = rtrn;

                // The Transaction assignment above is needed because SqlCommand throws
                // InvalidOperationException when it runs on a connection with a pending local
                // transaction it is not enlisted in. The same cast rules as the standalone insert
                // apply to the returned key.
                rintPKRowJustInserted = (int)sqlcomInsert.ExecuteScalar();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                // Nothing here rolls the transaction back; the exception reaches the caller, who
                // decides whether to roll back or go on.
                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // On success this is true, since no step in this overload sets it to anything else.
            return blnExists;
        }

        ///<summary>
        ///This sub Update the Table From the DataBase
        ///</summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionRow
            vdrLUAEODeduction)
        {
            // Uses the same connection handling as DeleteRow, with the count of affected rows
            // deciding the result.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";
            int intRowsaffected = 0;
            // Like the insert helper, this is created outside the try block, so an error in its
            // constructor goes straight to the caller.
            clsDALLUAEODeductionParameter oclsParameter = new clsDALLUAEODeductionParameter();

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconSQL = new SqlConnection(strConnection);

                SqlCommand sqlcomUpdate = new SqlCommand();
                sqlcomUpdate.CommandType = CommandType.StoredProcedure;


                // The same procedure name is used by the transactional overload below, so both
                // apply the same update logic.
                strStoredProcedure = "spUpdateLUAEODeduction";

                // The helper call that follows uses the Update operation value instead of Insert,
                // and the procedure's parameters come only from that call.
                sqlcomUpdate.CommandText = strStoredProcedure;

                // Set the parameters for the database call


                oclsParameter.SetParameter(ref sqlcomUpdate, vdrLUAEODeduction, clsEnum.enmSQLOperation.Update);

                // Set the connection to be used by the command object
                sqlcomUpdate.Connection = sqlconSQL;

                sqlconSQL.Open();

                // A row whose key matches nothing is not an error here: the procedure affects 0
                // rows and the method returns false.
                intRowsaffected = sqlcomUpdate.ExecuteNonQuery();
                // For example, updating a row that exists gives 1, so the result stays as
                // GetConnectionString left it, while a key that matches nothing gives 0 and so
                // false.
                if (intRowsaffected == 0)
                {
                    blnExists = false;
                }

                // The count has already been stored before this close runs.
                sqlconSQL.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // Callers can tell an update that changed nothing from a failure, because a failure
            // arrives as an exception instead of this value.
            return blnExists;
        }

        ///<summary>
        ///This sub Update the Table From the DataBase
        ///</summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionRow
            vdrLUAEODeduction, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Follows the same ownership rule as the transactional insert: the caller's connection
            // and transaction are used, and neither is opened, closed, committed or rolled back
            // here.
            bool blnExists = true;
            string strStoredProcedure = "";
            // Starts at 0 and is replaced by ExecuteNonQuery's count before the zero check.
            int intRowsaffected = 0;
            clsDALLUAEODeductionParameter oclsParameter = new clsDALLUAEODeductionParameter();

            try
            {

                // The command is created without a connection and is given rcnn and rtrn before it
                // runs; both must belong together, since a transaction from another connection
                // makes the command fail.
                SqlCommand sqlcomUpdate = new SqlCommand();
                sqlcomUpdate.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spUpdateLUAEODeduction";

                sqlcomUpdate.CommandText = strStoredProcedure;

                // Set the parameters for the database call


                oclsParameter.SetParameter(ref sqlcomUpdate, vdrLUAEODeduction, clsEnum.enmSQLOperation.Update);

                // Set the connection to be used by the command object
                sqlcomUpdate.Connection = rcnn;

                //USE TRANSACTION
                sqlcomUpdate.Transaction = rtrn;

                // A count of 0 gives false but does not undo any earlier work in the transaction;
                // rolling back is left to the caller.
                intRowsaffected = sqlcomUpdate.ExecuteNonQuery();
                if (intRowsaffected == 0)
                {
                    blnExists = false;
                }

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                // The open transaction stays as it is, so the caller must roll it back or carry on
                // after catching this.
                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // True unless the update affected exactly 0 rows; no connection-string check is part
            // of this overload.
            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsEquals(double vdblUpperEarnings,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Filters on the upper-earnings column through a dedicated procedure. The comparison
            // itself is done inside that procedure; this method only passes the value and loads
            // what comes back.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                // Each comparison variant has its own procedure, so switching from equals to
                // greater-than means calling a different method, not passing an operator.
                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsEquals";

                sqlcomSelect.CommandText = strStoredProcedure;

                // SqlDbType.Float is SQL Server's 8-byte float, the same size as the C# double
                // passed in, so the value reaches the server unrounded.
                sqlcomSelect.Parameters.Add("@dblUpperEarnings", System.Data.SqlDbType.Float).Value = vdblUpperEarnings;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // Matching rows are added to whatever the caller's table already holds, under the
                // same Load rules as SelectRow.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // Because Count includes rows already in the table, callers who want a true result
                // to mean a match should pass an empty table.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsGreaterthan(double vdblUpperEarnings,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Same shape as the equals filter; only the procedure name differs, and that name
            // selects which comparison runs on the server.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsGreaterthan";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The parameter name is the same across all the upper-earnings single-value
                // filters, so these procedures share one parameter signature.
                sqlcomSelect.Parameters.Add("@dblUpperEarnings", System.Data.SqlDbType.Float).Value = vdblUpperEarnings;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // Loading into a table that already holds results from another filter combines the
                // two result sets in one table.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // Zero rows after the load gives false, which callers can read as no row above the
                // given value when the table started empty.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsGreaterthanorequalto(double vdblUpperEarnings,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Differs from the greater-than method only in the procedure it calls.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                // The procedure name is the only thing that sets this variant apart from the
                // strict greater-than one.
                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsGreaterthanorequalto";

                sqlcomSelect.CommandText = strStoredProcedure;

                sqlcomSelect.Parameters.Add("@dblUpperEarnings", System.Data.SqlDbType.Float).Value = vdblUpperEarnings;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // The typed table's own column constraints apply while loading, so a returned
                // value that breaks them throws, and that exception reaches the caller.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // For example, with an empty table and two matching rows, Count is 2 and the
                // result stays as GetConnectionString set it.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsLessthan(double vdblUpperEarnings,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // The less-than counterpart of the greater-than filter, built the same way with only
            // the procedure name changed.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsLessthan";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The double is passed as it is; any rounding or tolerance in the comparison is up
                // to the procedure.
                sqlcomSelect.Parameters.Add("@dblUpperEarnings", System.Data.SqlDbType.Float).Value = vdblUpperEarnings;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // An empty table gives false here; a SQL error would have been thrown before this
                // point.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsLessthanorequalto(double vdblUpperEarnings,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Less-than-or-equal variant; apart from the procedure name it matches the less-than
            // method line for line.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsLessthanorequalto";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The same @dblUpperEarnings name as the other single-value earnings filters.
                sqlcomSelect.Parameters.Add("@dblUpperEarnings", System.Data.SqlDbType.Float).Value = vdblUpperEarnings;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // The result depends only on how many rows the table holds after the load, not on
                // how many the procedure returned in this call.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWheredblUpperEarningsBetween(double vdblUpperEarningsFrom, double vdblUpperEarningsTo, ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Range filter on upper earnings taking two bounds instead of one.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWheredblUpperEarningsBetween";

                sqlcomSelect.CommandText = strStoredProcedure;
                // The From and To values are sent as two separate Float parameters in that order.
                // Which bounds are inclusive, and what happens when From is larger than To, are
                // decided by the procedure.
                sqlcomSelect.Parameters.Add("@dblUpperEarningsFrom", System.Data.SqlDbType.Float).Value = vdblUpperEarningsFrom;
                sqlcomSelect.Parameters.Add("@dblUpperEarningsTo", System.Data.SqlDbType.Float).Value = vdblUpperEarningsTo;


                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // For example, bounds 1000.0 and 2000.0 are sent unchanged, and whatever rows the
                // procedure returns for that range are added to the table.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // A range that matches nothing on an empty table gives false rather than an
                // exception.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageEquals(int vlngDeductionPercentage,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Filters on the deduction-percentage column; the parameter is a C# int sent as SQL
            // Int, so any int value is accepted without overflow.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                // The procedure name sets the comparison; this method and its sibling percentage
                // filters differ only in that name.
                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageEquals";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The parameter is sent as SqlDbType.Int, a 32-bit integer, to match the int
                // argument.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentage", System.Data.SqlDbType.Int).Value = vlngDeductionPercentage;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // Results are added to whatever rows the caller's table already holds.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageGreaterthan(int vlngDeductionPercentage,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Greater-than variant of the percentage filter, built in the same way as the equals
            // version.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageGreaterthan";

                sqlcomSelect.CommandText = strStoredProcedure;

                // Uses the same parameter name as the other single-value percentage filters.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentage", System.Data.SqlDbType.Int).Value = vlngDeductionPercentage;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // False only when the table is empty after the load.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageLessthan(int vlngDeductionPercentage,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Less-than variant of the percentage filter.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageLessthan";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The int is passed unchanged; no range check happens before the call, so
                // out-of-range percentages are handled only by the procedure.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentage", System.Data.SqlDbType.Int).Value = vlngDeductionPercentage;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // A SQL error would have been thrown before this check, so reaching it means the
                // call itself succeeded.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageBetween(int vlngDeductionPercentageFrom, int vlngDeductionPercentageTo, ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Range filter on the deduction percentage, sending two int bounds.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageBetween";

                sqlcomSelect.CommandText = strStoredProcedure;
                // For example, From 10 and To 20 sends @lngDeductionPercentageFrom = 10 and
                // @lngDeductionPercentageTo = 20; swapping the arguments swaps the parameters, and
                // nothing here reorders them.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentageFrom", System.Data.SqlDbType.Int).Value = vlngDeductionPercentageFrom;
                sqlcomSelect.Parameters.Add("@lngDeductionPercentageTo", System.Data.SqlDbType.Int).Value = vlngDeductionPercentageTo;


                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // Rows in the range are added to the caller's table under the same Load rules as
                // the other filters.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // An empty table after the load gives false.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageLessthanorequalto(int vlngDeductionPercentage,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Less-than-or-equal variant of the percentage filter; only the procedure name differs
            // from the less-than method.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageLessthanorequalto";

                sqlcomSelect.CommandText = strStoredProcedure;

                // The same single @lngDeductionPercentage parameter as the other one-value
                // percentage filters.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentage", System.Data.SqlDbType.Int).Value = vlngDeductionPercentage;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // Counts all rows in the table, including any loaded before this call.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            return blnExists;
        }

        ///<summary>
        ///This sub Selects the Table From the DataBase based on given where clause
        ///</summary>
        public bool SelectLUAEODeductionWherelngDeductionPercentageGreaterthanorequalto(int vlngDeductionPercentage,
    ref DORVAVO.Datasets.Standard.dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // Greater-than-or-equal variant; only the procedure name distinguishes it from the
            // strict greater-than filter.
            bool blnExists = true;
            string strStoredProcedure = "";
            String strConnection = "";

            try
            {
                // Create the connection for the query
                clsConnection oclsConnection = new clsConnection();
                blnExists = oclsConnection.GetConnectionString(ref strConnection);

                SqlConnection sqlconInsight = new SqlConnection(strConnection);

                SqlCommand sqlcomSelect = new SqlCommand();
                sqlcomSelect.CommandType = CommandType.StoredProcedure;


                strStoredProcedure = "spxSelectLUAEODeductionWherelngDeductionPercentageGreaterthanorequalto";

                sqlcomSelect.CommandText = strStoredProcedure;

                // Sent as SQL Int, like every percentage filter in this class.
                sqlcomSelect.Parameters.Add("@lngDeductionPercentage", System.Data.SqlDbType.Int).Value = vlngDeductionPercentage;

                // Set the connection to be used by the command object
                sqlcomSelect.Connection = sqlconInsight;

                sqlconInsight.Open();

                // The caller's table receives the matching rows; passing it by ref does not
                // replace the table object, which the method only fills.
                rdtLUAEODeduction.Load(sqlcomSelect.ExecuteReader());

                // False when the table holds no rows after loading.
                if ((rdtLUAEODeduction.Rows.Count == 0))
                {
                    blnExists = false;
                }

                sqlconInsight.Close();

            }
            catch (SqlException sqlexc)
            {
                blnExists = false;

                throw sqlexc;
            }
            catch (Exception ex)
            {
                blnExists = false;

                throw ex;
            }

            // Same meaning as every select method: true means the connection-string call returned
            // true and the table holds at least one row.
            return blnExists;
        }
    }
}
