/*
 * Reads, inserts, updates and deletes rows of a pay addition/deduction table, with every database
 * action going through a named stored procedure and never through inline SQL. Each public method
 * builds its own connection string through clsConnection, its own SqlConnection and its own
 * SqlCommand, so the class keeps no state and its methods can be called in any order. Select
 * methods load rows into a typed DataTable that the caller supplies. Delete and update methods
 * report whether any row was affected. Inserts hand back the new key through a ref int. Two
 * overloads run on a connection and transaction the caller already holds, so several writes can
 * commit or roll back together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using System.Windows;
using System.Xml.Serialization;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of calls, and a new instance for each
    /// call behaves the same. Every method returns a bool, but failures come back as rethrown
    /// exceptions, not as false, so callers must handle both.
    /// </summary>
    public class clsDALPayAdditionDeduction
    {

        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table and returns whether the table
        /// then holds any rows. The table is passed by ref but never replaced, so rows arrive in
        /// the object the caller already holds. A table that held rows before the call makes the
        /// result true even when no row matches vintPK.
        /// </summary>
        public bool SelectRow(int vintPK,
          ref  dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            // Starts true, is overwritten by the connection-string call and after that can only be
            // lowered. For example, a connection-string result of true with 1 row loaded returns
            // true, and true with 0 rows returns false.
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // Execution goes on whatever this returns; the value only becomes the result if
                // nothing later lowers it to false.
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                // With StoredProcedure, CommandText is sent as a procedure name, and each added
                // parameter is bound by name to that procedure's parameter.
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                // The procedure name must exist in the target database; if it does not,
                // ExecuteReader raises a SqlException, which the first catch rethrows.
                strSQL = "spSelect1PayAdditionDeduction";

                cmdSelectRecord.CommandText = strSQL;
                // The procedure takes the key as @lngPK, declared as SQL int, which is 32-bit like
                // the C# int, so every value of vintPK passes through without conversion.
                cmdSelectRecord.Parameters.Add("@lngPK", SqlDbType.Int).Value =
                        vintPK;


                cmdSelectRecord.Connection = conn;



                // A SqlCommand can only execute on an open connection, so this must come after
                // Connection is assigned and before ExecuteReader.
                conn.Open();
                // DataTable.Load reads the procedure's first result set into the table. When the
                // table has a primary key, an incoming row whose key is already present is merged
                // into that row and not added a second time.
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                // Rows.Count counts the whole table, including rows the caller loaded before this
                // call, not just the rows this call added.
                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {
                    bolRecordSelected = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                // The flag is set, but the rethrow on the next line means it is never returned.
                // Callers see SQL failures, such as a missing procedure or a failed login, only as
                // the exception.
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                // GetErrors gathers the table's rows that carry a row error, such as after a
                // failed Load, before the exception is rethrown to the caller.
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();
                bolRecordSelected = false;
                throw (e);
            }
            // Reached only when no exception occurred. False here means either the
            // connection-string call reported false or the table ended up empty.
            return bolRecordSelected;
        }


        /// <summary>
        /// Same flow as SelectRow, but the procedure takes no parameters, so every row it returns
        /// is added to or merged into the caller's table.
        /// </summary>
        public bool SelectRows(
           ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                // No parameters are added, so the procedure must declare none without defaults, or
                // execution fails with a SqlException.
                strSQL = "spSelectAllPayAdditionDeduction";

                cmdSelectRecord.CommandText = strSQL;



                cmdSelectRecord.Connection = conn;



                conn.Open();
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());
                // An empty result on an empty table gives false. Calling this twice on the same
                // table gives true the second time because of the rows left from the first call.
                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {
                    bolRecordSelected = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();
                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }




        /// <summary>
        /// Deletes the row keyed by vintPK. A key that matches nothing is not an error. For
        /// example, vintPK 42 with no such row makes ExecuteNonQuery return 0, and the method
        /// returns false without throwing.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool bolRecordDeleted = true;
            string strSQL = "";
            string strConnection = "";
            // Holds the affected-row count from ExecuteNonQuery; the zero default is only seen if
            // execution never happens, and then an exception is already on its way out.
            int intNumRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordDeleted =
                  objConnection.GetConnectionString(ref strConnection);

                // this requires namespaces:      using System.Data.SqlClient;
                SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdDeleteRecord = new SqlCommand();
                cmdDeleteRecord.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1PayAdditionDeduction";
                cmdDeleteRecord.CommandText = strSQL;

                // Same @lngPK binding as SelectRow, so a key read from a selected row can be
                // passed straight back here.
                cmdDeleteRecord.Parameters.Add("@lngPK", SqlDbType.Int).Value =
                        vintPK;
                cmdDeleteRecord.Connection = conn;

                conn.Open();  // Open the connection

                // ExecuteNonQuery returns the rows affected by the procedure's statements, or -1
                // when the procedure turns row counting off. Because -1 is not 0, that case counts
                // as success.
                intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                // Only exactly zero counts as "nothing deleted". A count of 2, for example, still
                // returns true.
                if (intNumRows == 0)
                {
                    bolRecordDeleted = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                // As with the select methods, the false assignment is immediately followed by a
                // rethrow, so the caller receives the exception and not a return value.
                bolRecordDeleted = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                bolRecordDeleted = false;
                throw (e);
            }
            return bolRecordDeleted;
        }



        /// <summary>
        /// Runs a parameterless delete procedure and returns false when it reports no affected
        /// rows, for example when the table was already empty.
        /// </summary>
        public bool DeleteRows()
        {
            bool bolRecordDeleted = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRows = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordDeleted =
                  objConnection.GetConnectionString(ref strConnection);

                // this requires namespaces:      using System.Data.SqlClient;
                SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdDeleteRecords = new SqlCommand();
                cmdDeleteRecords.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllPayAdditionDeduction";
                cmdDeleteRecords.CommandText = strSQL;




                cmdDeleteRecords.Connection = conn;

                conn.Open();  //  Open connection
                // The count is whatever the procedure reports. A procedure that deletes 500 rows
                // makes this 500, and the method returns true.
                intNumRows = cmdDeleteRecords.ExecuteNonQuery();
                if (intNumRows == 0)
                {
                    bolRecordDeleted = false;
                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordDeleted = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                bolRecordDeleted = false;
                throw (e);
            }
            return bolRecordDeleted;
        }




        /// <summary>
        /// Inserts one row on a connection of its own, so the insert is not part of any transaction
        /// the caller has open. Use the overload that takes a connection and transaction when the
        /// insert must roll back together with other writes.
        /// </summary>
        public bool InsertRow(
         dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction,
          ref int rintPKRowJustInserted)
        {
            bool bolRecordInserted = true;
            string strSQL = "";
            string strConnection = "";
            // Builds the command's parameters from the row's column values; created before the try
            // so that both the Insert and the Update paths use the same builder type.
            clsDALPayAdditionDeductionParameter objParm =
                        new clsDALPayAdditionDeductionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordInserted =
                  objConnection.GetConnectionString(ref strConnection);

                // this requires namespaces:      using System.Data.SqlClient;
                SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdInsertRecord = new SqlCommand();
                cmdInsertRecord.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPayAdditionDeduction";
                cmdInsertRecord.CommandText = strSQL;

                // Must run after CommandType and CommandText are set and before execution. The
                // Insert value tells the builder which operation the parameters are for, and
                // UpdateRow passes Update to the same method.
                objParm.SetParameter(ref cmdInsertRecord,
                    vdrPayAdditionDeduction, clsEnum.enmSQLOperation.Insert);

                cmdInsertRecord.Connection = conn;
                conn.Open();//  Open connection

                // ExecuteScalar returns the first column of the first row the procedure selects,
                // and that value must be an int holding the new key. A null result or another
                // numeric type, such as a decimal, makes the unboxing cast throw. The caller's
                // variable is written directly, so it is only changed when the cast succeeds.
                rintPKRowJustInserted =
                     (int)cmdInsertRecord.ExecuteScalar();
                conn.Close();//  close connection
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordInserted = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                bolRecordInserted = false;
                throw (e);
            }
            // Inserts have no zero-row check, so on success the result is the flag from the
            // connection-string call.
            return bolRecordInserted;
        }


        /// <summary>
        /// The caller owns the connection and the transaction: the connection must already be open,
        /// rtrn must have been started on it, and committing, rolling back and closing stay with
        /// the caller. Both are passed by ref, but neither is reassigned here.
        /// </summary>
        public bool InsertRow(
        dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction,
         ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bolRecordInserted = true;
            string strSQL = "";
            clsDALPayAdditionDeductionParameter objParm =
                        new clsDALPayAdditionDeductionParameter();

            try
            {
                SqlCommand cmdInsertRecord = new SqlCommand();
                cmdInsertRecord.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPayAdditionDeduction";
                cmdInsertRecord.CommandText = strSQL;

                // Same parameter building as the standalone insert, so both overloads send
                // identical parameters for the same row.
                objParm.SetParameter(ref cmdInsertRecord,
                     vdrPayAdditionDeduction, clsEnum.enmSQLOperation.Insert);

                cmdInsertRecord.Connection = rcnn;
                // SqlClient refuses to run a command on a connection that has a pending local
                // transaction unless Transaction names that transaction, so this assignment is
                // needed whenever rtrn is active.
                cmdInsertRecord.Transaction = rtrn;
                // The key is returned before any commit. If the caller later rolls back rtrn, the
                // key no longer refers to a stored row.
                rintPKRowJustInserted =
                     (int)cmdInsertRecord.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordInserted = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                bolRecordInserted = false;
                throw (e);
            }
            // Every failure path throws, so whenever this line is reached the value is true.
            return bolRecordInserted;
        }




        /// <summary>
        /// Writes the row's values through the update procedure on a connection of its own. It
        /// returns false when the procedure reports zero rows affected, for example when no stored
        /// row matches, and the caller gets no exception in that case.
        /// </summary>
        public bool UpdateRow(
            dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction)
        {
            bool bolRecordUpdated = true;
            string strSQL = "";
            string strConnection = "";
            int intNumRows = 0;
            clsDALPayAdditionDeductionParameter objParm =
                        new clsDALPayAdditionDeductionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordUpdated =
                  objConnection.GetConnectionString(ref strConnection);

                // this requires namespaces:      using System.Data.SqlClient;
                SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdUpdateRecord = new SqlCommand();
                cmdUpdateRecord.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePayAdditionDeduction";
                cmdUpdateRecord.CommandText = strSQL;

                // The Update value is passed to the parameter builder; the row argument is read,
                // not changed, by this method.
                objParm.SetParameter(ref cmdUpdateRecord,
                     vdrPayAdditionDeduction, clsEnum.enmSQLOperation.Update);
                cmdUpdateRecord.Connection = conn;
                conn.Open();  //  Open connection

                // Same count rule as the deletes: 0 gives false, any other value, including -1
                // from a procedure with row counting off, leaves the flag true.
                intNumRows = cmdUpdateRecord.ExecuteNonQuery();
                if (intNumRows == 0)
                {
                    bolRecordUpdated = false;
                }
                conn.Close();  //Close connection
            }
            catch (SqlException sqlError)
            {
                bolRecordUpdated = false;
                throw sqlError;
            }
            catch (Exception e)
            {
                bolRecordUpdated = false;
                throw e;
            }
            return bolRecordUpdated;
        }



        /// <summary>
        /// Transactional form of UpdateRow. The caller must supply an open connection and a
        /// transaction begun on it, and later commit or roll back. A false return does not end the
        /// transaction, so the caller decides whether zero rows should trigger a rollback.
        /// </summary>
        public bool UpdateRow(
        dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction,
         ref SqlConnection rcnn, ref SqlTransaction rtrn)

        {
            // Nothing else is assigned before the count check, so on success this returns false
            // only when the procedure reports zero rows.
            bool bolRecordUpdated = true;
            string strSQL = "";
            int intNumRows = 0;
            clsDALPayAdditionDeductionParameter objParm =
                        new clsDALPayAdditionDeductionParameter();
            try
            {
                SqlCommand cmdUpdateRecord = new SqlCommand();
                cmdUpdateRecord.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePayAdditionDeduction";
                cmdUpdateRecord.CommandText = strSQL;
                objParm.SetParameter(ref cmdUpdateRecord,
                     vdrPayAdditionDeduction, clsEnum.enmSQLOperation.Update);
                cmdUpdateRecord.Connection = rcnn;
                // Needed for the same reason as in the transactional insert: a command on a
                // connection with a pending transaction must carry that transaction.
                cmdUpdateRecord.Transaction = rtrn;
                intNumRows = cmdUpdateRecord.ExecuteNonQuery();
                if (intNumRows == 0)
                {
                    bolRecordUpdated = false;
                }
            }
            catch (SqlException ex)
            {
                bolRecordUpdated = false;
                // A bare throw rethrows the same exception object with its original stack trace.
                // The caller can then roll back rtrn knowing exactly where the update failed.
                throw;
            }
            catch (Exception ex)
            {
                bolRecordUpdated = false;
                throw;
            }
            // True unless the procedure reported zero affected rows; the connection is left open
            // for the caller's next command in the same transaction.
            return bolRecordUpdated;
        }





        // methods for Foreign Keys

        public bool SelectByFKPay(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            // Loads every row whose Pay foreign key equals vintFK into the caller's table. Several
            // rows can match one key, and any rows already in the table remain and count toward
            // the result.
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                // Same connection-string handling as SelectRow: the returned flag becomes the
                // starting result and execution continues regardless.
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByPay";

                cmdSelectRecord.CommandText = strSQL;
                // The foreign-key procedures take their key as @lngFK, not @lngPK. Passing a
                // primary-key value here simply filters by the wrong column and may load unrelated
                // rows or none.
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                // Each matching child row is loaded. With a primary key on the table, a row
                // already loaded by an earlier lookup is merged and not duplicated.
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                // For example, a Pay key with 3 child rows loaded into an empty table gives Count
                // 3 and true; a key with none gives 0 and false.
                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Same as SelectByFKPay but filters on the AdditionDeduction foreign key. Rows from
        /// earlier lookups are kept, so clear the table first if only this key's rows are wanted.
        /// </summary>
        public bool SelectByFKAdditionDeduction(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                // Only the procedure name differs from the other foreign-key selects; the @lngFK
                // parameter and the result handling are the same.
                strSQL = "spSelectByFKForPayAdditionDeductionByAdditionDeduction";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose LUPaymentMethod foreign key equals vintFK, using the same load,
        /// count and rethrow steps as the other foreign-key selects.
        /// </summary>
        public bool SelectByFKLUPaymentMethod(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByLUPaymentMethod";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                // The empty-table check below sees rows left from any earlier call on the same
                // table, not only this key's rows.
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose BankAccount foreign key equals vintFK. False means the table is
        /// empty after the load, not that the key is invalid.
        /// </summary>
        public bool SelectByFKBankAccount(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByBankAccount";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                // Load keeps the table's existing columns and maps incoming columns by name, so
                // the procedure's result columns must match the typed table's columns.
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose Customer foreign key equals vintFK into the caller's table,
        /// following the same pattern as the other foreign-key selects.
        /// </summary>
        public bool SelectByFKCustomer(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByCustomer";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    // Zero rows is reported as false and is not an exception, so callers can tell
                    // "no rows" from "query failed".
                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose BillingRate foreign key equals vintFK; like every select here, it
        /// adds rows to the table without clearing it first.
        /// </summary>
        public bool SelectByFKBillingRate(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByBillingRate";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose GeneralLedger foreign key equals vintFK, reporting false only when
        /// the table is empty after the load.
        /// </summary>
        public bool SelectByFKGeneralLedger(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByGeneralLedger";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                // Any SqlException during reading, such as a column type mismatch, is caught and
                // rethrown below, so the caller sees the original error type.
                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }

        /// <summary>
        /// Loads the rows whose Department foreign key equals vintFK, the last of the foreign-key
        /// lookups and identical to them apart from the procedure name.
        /// </summary>
        public bool SelectByFKDepartment(int vintFK,
               ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            bool bolRecordSelected = true;
            string strSQL = "";
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                bolRecordSelected = objConnection.GetConnectionString(ref strConnection);


                // this requires namespaces:      using System.Data.SqlClient;
                System.Data.SqlClient.SqlConnection conn =
                     new SqlConnection(strConnection);
                SqlCommand cmdSelectRecord = new SqlCommand();
                cmdSelectRecord.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayAdditionDeductionByDepartment";

                cmdSelectRecord.CommandText = strSQL;
                cmdSelectRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;


                cmdSelectRecord.Connection = conn;



                conn.Open();

                rdtPayAdditionDeduction.Load(cmdSelectRecord.ExecuteReader());

                if (rdtPayAdditionDeduction.Rows.Count == 0)
                {

                    bolRecordSelected = false;

                }
                conn.Close();
            }
            catch (System.Data.SqlClient.SqlException sqlError)
            {
                bolRecordSelected = false;
                throw (sqlError);
            }
            catch (Exception e)
            {
                DataRow[] errRows = rdtPayAdditionDeduction.GetErrors();

                bolRecordSelected = false;
                throw (e);
            }
            return bolRecordSelected;
        }






        /// <summary>
        /// Deletes every row whose Pay foreign key equals vintFK in one procedure call. False means
        /// nothing matched, for example a Pay key that had no child rows, and it does not mean
        /// failure.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   // The connection-string flag becomes the starting result, as in the other
                   // delete methods.
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByPay";

                    cmdDeleteRecord.CommandText = strSQL;
                    // Uses @lngFK like the foreign-key selects, so a value that works with
                    // SelectByFKPay deletes exactly the rows that select would load, assuming the
                    // two procedures filter the same way.
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    // The count can exceed 1 because one foreign key can match many rows, for
                    // example 4 rows deleted gives 4 and a true result.
                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose AdditionDeduction foreign key equals vintFK. It runs on its own
        /// connection, so it is not part of any transaction the caller holds.
        /// </summary>
        public bool DeleteByFKAdditionDeduction(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByAdditionDeduction";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    // Any count other than 0, including a count above 1, leaves the result true.
                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose LUPaymentMethod foreign key equals vintFK and returns false when
        /// the procedure reports no rows affected.
        /// </summary>
        public bool DeleteByFKLUPaymentMethod(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByLUPaymentMethod";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    // A SqlException here, such as a constraint that blocks the delete, is caught
                    // and rethrown unchanged in type.
                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose BankAccount foreign key equals vintFK, using the same count
        /// check and rethrow handling as the other deletes.
        /// </summary>
        public bool DeleteByFKBankAccount(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByBankAccount";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose Customer foreign key equals vintFK. A Customer key with no rows
        /// in this table returns false without throwing.
        /// </summary>
        public bool DeleteByFKCustomer(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByCustomer";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose BillingRate foreign key equals vintFK, following the same
        /// connection, count and rethrow steps as the other foreign-key deletes.
        /// </summary>
        public bool DeleteByFKBillingRate(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByBillingRate";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose GeneralLedger foreign key equals vintFK; false means the
        /// procedure reported zero affected rows.
        /// </summary>
        public bool DeleteByFKGeneralLedger(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByGeneralLedger";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }




        /// <summary>
        /// Deletes every row whose Department foreign key equals vintFK, on a connection of its own
        /// and outside any caller transaction.
        /// </summary>
        public bool DeleteByFKDepartment(int vintFK)
           {
               bool bolRecordDeleted = true;
               string strSQL = "";
               string strConnection = "";
               int    intNumRows = 0;
               try
               {
                   clsConnection objConnection = new clsConnection();
                   bolRecordDeleted =
                     objConnection.GetConnectionString(ref strConnection);

                    // this requires namespaces:      using System.Data.SqlClient;
                    SqlConnection conn = 
                        new SqlConnection(strConnection);
                    SqlCommand cmdDeleteRecord = new SqlCommand();
                    cmdDeleteRecord.CommandType = CommandType.StoredProcedure;

                    strSQL = "spDeleteByFKForPayAdditionDeductionByDepartment";

                    cmdDeleteRecord.CommandText = strSQL;
                    cmdDeleteRecord.Parameters.Add("@lngFK", SqlDbType.Int).Value =
                        vintFK;
                    cmdDeleteRecord.Connection = conn;

                    conn.Open();  // Open the connection

                    // Returns the procedure's affected-row count, or -1 when row counting is off,
                    // which counts as success because only 0 gives false.
                    intNumRows = cmdDeleteRecord.ExecuteNonQuery();

                   if (intNumRows == 0)
                   {
                       bolRecordDeleted = false;
                   }
                   conn.Close();
               }
               catch (System.Data.SqlClient.SqlException sqlError)
               {
                   bolRecordDeleted = false;
                   throw (sqlError);
               }
               catch (Exception e)
               {
                   bolRecordDeleted = false;
                   throw (e);
               }
               return bolRecordDeleted;
           }



    }
}
