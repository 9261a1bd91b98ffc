/*
 * Reads and writes the default-company data through SQL Server stored procedures, with one public
 * method per procedure. Each method that manages its own connection follows the same path.
 * clsConnection writes a connection string into a local by ref, and a new SqlConnection and a
 * StoredProcedure-typed SqlCommand are built. Any key parameter, or the parameters written by
 * clsDALDefaultCompanyParameter.SetParameter, is attached, and the connection is opened for that
 * one call and then closed. Reads fill the caller's typed tblDefaultCompanyDataTable. The
 * overloads that take a SqlConnection and SqlTransaction run on the caller's open connection
 * inside its transaction instead, and leave opening, committing and closing to the caller. A false
 * return comes from the connection-string lookup or from finding or changing no rows, while
 * database and other errors reach the caller as exceptions.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Security.Cryptography;

namespace DORVAVO
{
    /// <summary>
    /// Declares no fields, so instances share no state between calls. Each call builds its own
    /// clsConnection, SqlConnection, SqlCommand and, for writes, clsDALDefaultCompanyParameter, and
    /// one instance can serve any sequence of calls.
    /// </summary>
    public class clsDALDefaultCompany
    {
            public Boolean SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                // Starts true so that only the connection-string result and the empty-table check
                // below can turn it false; nothing later sets it back to true.
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    // GetConnectionString writes the string into strCnn through ref, and its
                    // Boolean result becomes the provisional return value. A false here reaches
                    // the caller even if the query later loads rows.
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    // A new connection for this call only; it is opened just before execution and
                    // closed once the table has been loaded.
                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    // With StoredProcedure, CommandText is read as a procedure name and the
                    // parameters are bound by name, so @lngPK must match the name the procedure
                    // declares.
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelect1DefaultCompany";

                    cmd.CommandText = strStoredProcedureName;

                    // SqlDbType.Int matches the 32-bit range of vintPK. The key travels as a
                    // parameter value, not as part of the command text.
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                    cmd.Connection = cnn;

                    // Open has to follow the ConnectionString assignment and precede
                    // ExecuteReader, which needs an open connection.
                    cnn.Open();

                    // DataTable.Load reads the reader's first result set into the table. Rows
                    // already in the table stay, and if the typed table defines a primary key, a
                    // loaded row with a matching key is merged into the existing row rather than
                    // added beside it.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    // Count covers every row in the table, not only those loaded by this call. A
                    // table passed in with 3 rows returns true even when no row matches, so pass
                    // an empty table when the result must reflect the lookup.
                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    // Runs on the path where no exception is thrown; with SqlClient pooling on,
                    // Close hands the physical connection back to the pool.
                    cnn.Close();

                }

                catch (SqlException ex)
                {
                              
                    // SQL Server and client-library errors, such as an unknown procedure name or a
                    // failed login, land here and reach the caller as exceptions rather than as a
                    // false return.
                    blnSuccess = false;
                            
                    throw ex;
                }

                catch (Exception ex)
                {

                    // Reached for failures other than SqlException, such as a malformed connection
                    // string or a constraint failure while loading into the typed table. GetErrors
                    // returns the table's rows that carry error information, and the exception is
                    // then passed on.
                    rdtDefaultCompany.GetErrors();
                    
                    blnSuccess = false;

                    throw ex;

                }

                // Reached only without an exception, so the value reflects just the
                // connection-string result and the row count.
                return blnSuccess;

            }//end method SelectRow



            /// <summary>
            /// Loads every row that spSelectAllDefaultCompany returns into rdtDefaultCompany; the
            /// command carries no parameters. An empty default-company table gives false with no
            /// exception, and a table that ends up with, say, 2 rows gives true.
            /// </summary>
            public Boolean SelectRows(ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    // As in SelectRow, a false from the connection-string lookup stays false
                    // through the rest of the method.
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectAllDefaultCompany";

                    cmd.CommandText = strStoredProcedureName;


                    // The command has no parameters, so it is ready to run once the connection is
                    // attached.
                    cmd.Connection = cnn;

                    cnn.Open();

                    // The same merge rules as in SelectRow apply. Calling this twice on one table
                    // keeps the first call's rows, and rows are merged rather than duplicated only
                    // when the typed table defines a primary key.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    // True here means the table is non-empty after the load, not that this call
                    // returned rows.
                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {
                              
                    blnSuccess = false;
                            
                    throw ex;
                }

                catch (Exception ex)
                {

                    // Rows flagged with errors during Load can be inspected here before the
                    // exception goes to the caller.
                    rdtDefaultCompany.GetErrors();
                    
                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end method SelectRows



            public Boolean DeleteRow(int vintPK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                // Holds the count from ExecuteNonQuery; it is compared only after a real
                // execution.
                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDelete1DefaultCompany";

                    cmd.CommandText = strStoredProcedureName;

                    // Same parameter name and type as SelectRow, so one key value works for both
                    // the read and the delete.
                    cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // ExecuteNonQuery returns the number of rows changed by the procedure's
                    // INSERT, UPDATE and DELETE statements, including rows changed by triggers. If
                    // the procedure turns row counting off, it returns -1 instead.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    // Only an exact 0 means failure. A count of 1 gives true, and so does -1 from
                    // a procedure with counting turned off, so this check relies on the procedure
                    // reporting its counts.
                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    // Closing after the count is read is enough, because the count is already held
                    // in intRecordsAffected.
                    cnn.Close();

                }

                catch (SqlException ex)
                {
                              
                    blnSuccess = false;
                            
                    throw ex;
                }

                catch (Exception ex)
                {

                    // No table is involved here, so unlike the selects there are no row errors to
                    // inspect before rethrowing.
                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end method DeleteRow



            /// <summary>
            /// Runs spDeleteAllDefaultCompany with no parameters; which rows it removes is set by
            /// the procedure. Five affected rows make ExecuteNonQuery return 5 and the method true.
            /// Running it again on an already empty table returns 0 and false, so false here can
            /// mean there was nothing to delete rather than an error.
            /// </summary>
            public Boolean DeleteRows()
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    // The lookup result is kept as the return value unless the count check below
                    // overrides it with false.
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteAllDefaultCompany";

                    cmd.CommandText = strStoredProcedureName;


                    cmd.Connection = cnn;

                    cnn.Open();

                    // The count is the total across all statements in the procedure, so a
                    // procedure that deletes 3 rows and updates 2 returns 5.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    // Zero is the only count treated as failure, which is also what an empty table
                    // produces.
                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                blnSuccess = false;

                throw ex;

                }

                return blnSuccess;

            }//end method DeleteRows



            /// <summary>
            /// Adds one row from vdrDefaultCompany through spInsertDefaultCompany and returns the
            /// new key through rintPKRowJustInserted. SetParameter turns the row into command
            /// parameters for the Insert operation. The key is read from the first column of the
            /// first row the procedure returns. No row count is checked, so the Boolean result is
            /// the connection-string result alone, and failures arrive as exceptions.
            /// </summary>
            public Boolean InsertRow(DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";
                
                // Builds the command's parameters from the row further down; one instance is
                // created for each call.
                clsDALDefaultCompanyParameter objParameter = new clsDALDefaultCompanyParameter();
                
                try
                {

                    clsConnection objConnection = new clsConnection();
                    // With no count check after the insert, this result is the only way the method
                    // can return false.
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spInsertDefaultCompany";

                    cmd.CommandText = strStoredProcedureName;

                    // cmd is passed by ref so that SetParameter can add parameters to it. The row
                    // and the Insert operation kind are handed over with it, and the parameters it
                    // writes must line up with what spInsertDefaultCompany declares.
                    objParameter.SetParameter(ref cmd, vdrDefaultCompany, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = cnn;

                    cnn.Open();

                    // ExecuteScalar returns the first column of the first row and ignores the
                    // rest, and the (int) cast unboxes it. The procedure must therefore return a
                    // non-null int there. No row, a null, or a value of another type such as
                    // decimal throws, falls into a catch, and leaves rintPKRowJustInserted
                    // unassigned by this call.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                    
                    // The insert has already completed at this point, and the key is already
                    // stored in the ref argument.
                    cnn.Close();
                   
                }

                catch (SqlException ex)
                {
                    blnSuccess = false;
                    // A duplicate-key or foreign-key violation raised by the procedure arrives
                    // here as a SqlException and reaches the caller.
                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end InsertRow



             /// <summary>
             /// Performs the same insert as the overload above, but on the caller's connection and
             /// transaction, so it can be committed or rolled back together with other writes. rcnn
             /// must already be open and rtrn must have been begun on it. The method never opens,
             /// closes, commits or rolls back, and never reassigns rcnn or rtrn despite the ref.
             /// </summary>
             public Boolean InsertRow(DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany  ,ref int rintPKRowJustInserted,ref SqlConnection rcnn ,ref SqlTransaction rtrn)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";

                // Parameters are built exactly as in the self-contained overload, so both
                // overloads send the same values for the same row.
                clsDALDefaultCompanyParameter objParameter = new clsDALDefaultCompanyParameter();

                try
                {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                       
                    strStoredProcedureName = "spInsertDefaultCompany";
                        
                    cmd.CommandText = strStoredProcedureName;

                    // Same Insert operation kind as the other InsertRow, so both overloads depend
                    // on SetParameter in the same way.
                    objParameter.SetParameter(ref cmd, vdrDefaultCompany, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = rcnn;
                    // SqlClient requires the command's Transaction to be the pending transaction
                    // of its connection. Leaving it unset while rtrn is open, or passing a
                    // transaction from another connection, makes ExecuteScalar throw
                    // InvalidOperationException.
                    cmd.Transaction  = rtrn;

                    // Runs inside rtrn, so the inserted row is kept only if the caller later
                    // commits. The key is returned right away, so it can be used by later commands
                    // in the same transaction.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                     
                }

                catch (SqlException ex)
                {
                    blnSuccess = false;
                    // Rethrowing leaves rtrn open and uncommitted; rolling it back is up to the
                    // caller.
                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                // Always true on return, since this overload has no connection-string lookup or
                // count check and every failure is thrown.
                return blnSuccess;

            }//end InsertRow




            /// <summary>
            /// Writes vdrDefaultCompany's values back through spUpdateDefaultCompany, using
            /// parameters from SetParameter with the Update operation. Returns false when the
            /// procedure affects no rows, for example when it finds no matching row. Otherwise it
            /// returns the connection-string result.
            /// </summary>
            public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                // Int32 is the same type as the int used by the delete methods; it holds the
                // ExecuteNonQuery count.
                Int32 intRecordsAffected = 0;

                clsDALDefaultCompanyParameter objParameter = new clsDALDefaultCompanyParameter();

                try
                {

                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spUpdateDefaultCompany";

                    cmd.CommandText = strStoredProcedureName;

                    // Passes Update rather than the Insert used by InsertRow, and the parameters
                    // that result must match those declared by spUpdateDefaultCompany.
                    objParameter.SetParameter(ref cmd, vdrDefaultCompany, clsEnum.enmSQLOperation.Update);

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The count covers the rows the procedure changed; writing unchanged values
                    // over a matching row still normally counts as affected.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    // A count of 1 gives true and 0 gives false, which lets the caller tell a
                    // missing row apart from a database error, since the error is thrown instead.
                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {
                    blnSuccess = false;
                    throw ex;
                }

                catch (Exception ex)
                {

                   blnSuccess = false;

                   throw ex;

                }

                return blnSuccess;

            }//end UpdateRow


           /// <summary>
           /// Transactional form of UpdateRow. It runs on rcnn inside rtrn, which the caller must
           /// have opened and begun, and leaves commit, rollback and closing to the caller. Returns
           /// false when no rows are affected and true otherwise. A false result does not roll back
           /// rtrn; the caller decides what to do with the transaction.
           /// </summary>
           public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref SqlConnection rcnn,ref SqlTransaction rtrn)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";

                Int32 intRecordsAffected = 0;

                // Same parameter builder and Update operation kind as the self-contained
                // UpdateRow, so both send identical parameters for the same row.
                clsDALDefaultCompanyParameter objParameter = new clsDALDefaultCompanyParameter();

                try
                {

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spUpdateDefaultCompany";

                    cmd.CommandText = strStoredProcedureName;

                    objParameter.SetParameter(ref cmd, vdrDefaultCompany, clsEnum.enmSQLOperation.Update);

                    cmd.Connection = rcnn;
                    // Must be the transaction currently pending on rcnn; SqlClient rejects a
                    // command without it while that transaction is open.
                    cmd.Transaction = rtrn;

                     // The update stays pending in rtrn until the caller commits; a rollback
                     // undoes it even when this method returned true.
                     intRecordsAffected = cmd.ExecuteNonQuery();

                    // With no connection-string lookup in this overload, the row count alone
                    // decides the result.
                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                }

             

                catch (SqlException )
                {
                    blnSuccess = false;
                    // The bare throw rethrows the caught exception with its original stack trace.
                    throw;
                }

                catch (Exception)
                {

                   blnSuccess = false;
                   throw;

                }

                return blnSuccess;

            }//end UpdateRow





            public Boolean SelectByFKBankAccount(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByBankAccount";

                    cmd.CommandText = strStoredProcedureName;

                    // @lngFK is the parameter name shared by all the foreign-key selects and
                    // deletes in this class.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // As with the other selects, rows accumulate in the caller's table, so reusing
                    // one table across several FK lookups yields the combined rows.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    // Exposes the rows that carry errors, as in SelectRow, before the exception is
                    // passed on.
                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKBankAccount


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUPayFrequency returns for vintFK
            /// into rdtDefaultCompany. True means the table holds at least one row afterwards,
            /// counting any rows it already held.
            /// </summary>
            public Boolean SelectByFKLUPayFrequency(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    // Only the procedure name differs from the other FK selects; the parameter
                    // name, type and loading stay the same.
                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUPayFrequency";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The reader is consumed by Load within this call, so the connection can be
                    // closed right after.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUPayFrequency


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUBACSFileFormat returns for
            /// vintFK. A result of one or more rows, for example 4, gives true; none on an empty
            /// table gives false.
            /// </summary>
            public Boolean SelectByFKLUBACSFileFormat(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUBACSFileFormat";

                    cmd.CommandText = strStoredProcedureName;

                    // vintFK is sent as Int, so the key must fit in 32 bits; the procedure decides
                    // which rows it matches.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    // An empty result is reported as false rather than as an exception, so callers
                    // must check the return value.
                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUBACSFileFormat


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUCHAPSFileFormat returns for
            /// vintFK into the caller's table, following the same path as the other FK selects.
            /// </summary>
            public Boolean SelectByFKLUCHAPSFileFormat(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    // The procedure name is the only per-lookup value; an unknown name shows up as
                    // a SqlException when the command runs.
                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUCHAPSFileFormat";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Load uses the typed table's columns, so the procedure's result columns have
                    // to fit that schema.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUCHAPSFileFormat


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByContact returns for vintFK.
            /// Calling it after SelectByFKBankAccount on the same table gives true if either lookup
            /// found rows.
            /// </summary>
            public Boolean SelectByFKContact(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByContact";

                    cmd.CommandText = strStoredProcedureName;

                    // The key is bound by name, so a procedure whose parameter is not called
                    // @lngFK fails with a SqlException.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Rows come in through a forward-only reader, and Load consumes it fully
                    // before the row count is checked.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKContact


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByPayslipReport returns for vintFK
            /// into rdtDefaultCompany, returning false when the table is still empty.
            /// </summary>
            public Boolean SelectByFKPayslipReport(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    // This lookup uses the same connection handling and result rules as the other
                    // FK selects.
                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByPayslipReport";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Merging by primary key, when the typed table has one, keeps a row found by
                    // several lookups from appearing twice.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKPayslipReport


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByTaxDistrict returns for vintFK.
            /// For example, vintFK 3 with two matching rows and an empty table gives Count 2 and
            /// true.
            /// </summary>
            public Boolean SelectByFKTaxDistrict(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByTaxDistrict";

                    cmd.CommandText = strStoredProcedureName;

                    // A negative or zero vintFK is passed through unchanged; whether anything
                    // matches is up to the procedure.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    // Closed on the normal path once the count has been read.
                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKTaxDistrict


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUPaymentMethod returns for
            /// vintFK into the caller's table, following the same path and return rules as the
            /// other FK selects.
            /// </summary>
            public Boolean SelectByFKLUPaymentMethod(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUPaymentMethod";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Values that break a constraint of the typed table stop the load with an
                    // exception handled by the general catch.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUPaymentMethod


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUPensionSchemeType returns for
            /// vintFK; a false result means the table is empty after the load.
            /// </summary>
            public Boolean SelectByFKLUPensionSchemeType(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUPensionSchemeType";

                    cmd.CommandText = strStoredProcedureName;

                    // Same @lngFK binding as every other foreign-key method in the class.
                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUPensionSchemeType


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyByLUNICode returns for vintFK into
            /// rdtDefaultCompany.
            /// </summary>
            public Boolean SelectByFKLUNICode(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyByLUNICode";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // As in the other selects, the Count check below sees the rows loaded here
                    // plus any rows already in the table.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKLUNICode


            /// <summary>
            /// Loads the rows that spSelectByFKForDefaultCompanyBySection returns for vintFK, using
            /// the same connection, parameter and result rules as the other FK selects.
            /// </summary>
            public Boolean SelectByFKSection(int vintFK, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByFKForDefaultCompanyBySection";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Reads the first result set; rows from any further result sets the procedure
                    // produces are not loaded into this table.
                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByFKSection


            public Boolean SelectByEnumMonthlyPayslipDateSetting(int venm, ref DORVAVO.Datasets.Standard.dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spSelectByEnumForDefaultCompanyByMonthlyPayslipDateSetting";

                    cmd.CommandText = strStoredProcedureName;

                    // The parameter is named @lngenm rather than @lngFK, and the procedure must
                    // declare exactly that name.
                    cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

                    cmd.Connection = cnn;

                    cnn.Open();

                    rdtDefaultCompany.Load(cmd.ExecuteReader());

                    // As elsewhere, a venm that matches no rows gives false on an empty table
                    // rather than an exception.
                    if (rdtDefaultCompany.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                catch (Exception ex)
                {

                    rdtDefaultCompany.GetErrors();

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end SelectByEnumMonthlyPayslipDateSetting




            public Boolean DeleteByFKBankAccount(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByBankAccount";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The count can exceed one here, since the key is a foreign key rather than
                    // the primary key used by DeleteRow.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    // Zero affected rows is reported as false, which can simply mean no row
                    // referred to vintFK.
                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKBankAccount


            public Boolean DeleteByFKLUPayFrequency(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUPayFrequency";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Each call commits on its own connection, with no transaction shared with
                    // other deletes in this class.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUPayFrequency


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByLUBACSFileFormat for vintFK; the return follows
            /// the same zero-count rule as the other deletes.
            /// </summary>
            public Boolean DeleteByFKLUBACSFileFormat(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUBACSFileFormat";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // A procedure that turns row counting off returns -1 here, which the check
                    // below treats as success.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUBACSFileFormat


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByLUCHAPSFileFormat for vintFK and reports whether
            /// any rows were affected.
            /// </summary>
            public Boolean DeleteByFKLUCHAPSFileFormat(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUCHAPSFileFormat";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // A delete blocked by a foreign-key reference fails inside the procedure and
                    // reaches the caller as a SqlException, not as false.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUCHAPSFileFormat


            public Boolean DeleteByFKContact(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByContact";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Rows changed by triggers are included in this count, so it may be larger
                    // than the number of default-company rows removed.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKContact


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByPayslipReport for vintFK and follows the same
            /// return rules as the other FK deletes.
            /// </summary>
            public Boolean DeleteByFKPayslipReport(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByPayslipReport";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Runs outside any transaction, so the delete takes effect on its own as soon
                    // as the call returns.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKPayslipReport


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByTaxDistrict for vintFK and returns false when
            /// the procedure affects no rows.
            /// </summary>
            public Boolean DeleteByFKTaxDistrict(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByTaxDistrict";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The count covers every row this procedure call changed.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKTaxDistrict


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByLUPaymentMethod for vintFK, with the same
            /// connection handling and zero-count rule as the other deletes.
            /// </summary>
            public Boolean DeleteByFKLUPaymentMethod(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUPaymentMethod";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The count is read before closing; nothing else from the call is kept.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUPaymentMethod


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByLUPensionSchemeType for vintFK and reports
            /// whether any rows were affected.
            /// </summary>
            public Boolean DeleteByFKLUPensionSchemeType(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUPensionSchemeType";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // A second call with the same key usually finds nothing left and returns 0,
                    // giving false.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUPensionSchemeType


            /// <summary>
            /// Runs spDeleteByFKForDefaultCompanyByLUNICode for vintFK, returning false on a zero
            /// count and true otherwise.
            /// </summary>
            public Boolean DeleteByFKLUNICode(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyByLUNICode";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // Same count rules as DeleteRow: an exact 0 gives false, and -1 from a
                    // procedure with counting turned off gives true.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKLUNICode


            public Boolean DeleteByFKSection(int vintFK)
            {
                Boolean blnSuccess = true;

                String strStoredProcedureName = "";
                String strCnn = "";

                int intRecordsAffected = 0;
                
                try
                {
                    clsConnection objConnection = new clsConnection();
                    blnSuccess = objConnection.GetConnectionString(ref strCnn);

                    SqlConnection cnn = new SqlConnection();
                    cnn.ConnectionString = strCnn;

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;

                    strStoredProcedureName = "spDeleteByFKForDefaultCompanyBySection";

                    cmd.CommandText = strStoredProcedureName;

                    cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    cmd.Connection = cnn;

                    cnn.Open();

                    // The number of affected rows decides the result; the rows themselves are not
                    // returned to the caller.
                    intRecordsAffected = cmd.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();

                }

                catch (SqlException ex)
                {

                    blnSuccess = false;

                    throw ex;
                }

                catch (Exception ex)
                {

                    blnSuccess = false;

                    throw ex;

                }

                return blnSuccess;

            }//end DeleteByFKSection
        }//end class
    }
