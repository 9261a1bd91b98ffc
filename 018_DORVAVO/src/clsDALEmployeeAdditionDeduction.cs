/*
 * Runs SQL Server stored procedures through ADO.NET and reports each outcome as a bool. The select
 * methods load rows into a typed DataTable that the caller passes by ref, and return whether the
 * table holds any rows. The delete and update methods return whether the server reported a nonzero
 * affected-row count, and the inserts pass back a key read with ExecuteScalar. Most methods fetch
 * a connection string from clsConnection, open their own connection in a using block and run one
 * command. Two overloads instead run on a connection and transaction owned by the caller, which
 * leave opening, committing and rolling back to that caller. Every failure is rethrown, so false
 * never means an error.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
/// <summary>
/// The class has no fields, so instances keep no state between calls. Every method builds its own
/// command, and all but the two transaction overloads also build their own clsConnection and
/// SqlConnection, so one instance can serve many calls.
/// </summary>
public class clsDALEmployeeAdditionDeduction
{

    public bool SelectRow(Int32 vintPK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            // The lookup's bool becomes the starting result, and later steps can only lower it to
            // false, never raise it. A false here therefore yields false even when rows are found.
            // The string itself comes back through the ref argument.
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            // The using block disposes the connection on every exit, including the rethrow paths
            // below.
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1EmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                // Typed as SqlDbType.Int to match the Int32 key. The procedure binds it by the
                // name @lngPK, so renaming either side breaks the call with a SqlException.
                cmmCMM.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmmCMM.Connection = cnnCNN;
                // Open must follow the connection assignment and precede ExecuteReader, which
                // throws on a closed connection.
                cnnCNN.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds
                // instead of clearing it first. When the table has a primary key, an incoming row
                // with a matching key is merged into the existing row.
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                // The count includes rows that were in the table before the call. Example: a table
                // already holding 3 rows and a procedure returning none gives a count of 3, so the
                // result stays as the lookup set it. Pass an empty table if the count should
                // reflect only this query.
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                // On an exception, control leaves the using block, which disposes the connection,
                // without reaching this Close.
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            // SqlException has to be caught before Exception because it derives from it, and the
            // reverse order does not compile. Both handlers rethrow, so a database or connection
            // failure reaches the caller as an exception, never as a false result.
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        // Reached only when nothing threw. False here means the lookup reported false or the table
        // holds no rows, never a failed query.
        return blnFound;
    }

    /// <summary>
    /// Same flow as SelectRow, but spSelectAllEmployeeAdditionDeduction is called with no
    /// parameters, so the command's Parameters collection stays empty.
    /// </summary>
    public bool SelectRows(ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllEmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Reusing one table across calls accumulates rows. With no primary key on the
                // table, calling this twice on the same table doubles every row; with a key, the
                // repeated rows are merged instead.
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                // Example: an empty table and a procedure returning 5 rows give a count of 5, so
                // the lookup result is returned unchanged.
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }


    /// <summary>
    /// Runs spDelete1EmployeeAdditionDeduction for vintPK and reports whether the server counted
    /// any affected rows. It reads and changes no DataTable, so rows already loaded in memory
    /// remain until the caller removes them.
    /// </summary>
    public bool DeleteRow(Int32 vintPK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            // As in the selects, a false connection-string lookup sets the result to false, and
            // nothing below can raise it back.
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1EmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // ExecuteNonQuery returns the affected-row count the server reports for the
                // procedure's statements. If the procedure turns row counting off with SET NOCOUNT
                // ON, it returns -1 instead.
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                // Only an exact 0 turns the result false. A count of 1 or more keeps it, and -1
                // also passes this test, leaving the result to rest on the lookup alone.
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            // Both handlers end in a rethrow, so a constraint conflict or a missing procedure
            // reaches the caller as a SqlException, never as a false return.
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }

    /// <summary>
    /// Takes no key and runs spDeleteAllEmployeeAdditionDeduction with no parameters. Returns false
    /// when the procedure reports zero affected rows, for example when it finds nothing to remove.
    /// </summary>
    public bool DeleteRows()
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllEmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Example: a reported count of 12 leaves the result as the lookup set it, while a
                // count of 0 makes it false.
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }


    /// <summary>
    /// Inserts one row through spInsertEmployeeAdditionDeduction on its own connection and writes
    /// the procedure's returned value into rintPKRowJustInserted. Unlike the update and delete
    /// methods, it has no zero-rows check, so it returns the lookup result unless something throws.
    /// </summary>
    public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref int rintPKRowJustInserted)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        // A new parameter helper is created on each call and used once, in the SetParameter step
        // below.
        clsDALEmployeeAdditionDeductionParameter clsDALEmployeeAdditionDeductionParameter = new clsDALEmployeeAdditionDeductionParameter();


        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertEmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                // This method adds no parameters itself; the whole set sent to the procedure is
                // whatever SetParameter adds for the Insert operation. The command goes in by ref
                // and the connection is attached only afterwards, so whichever command object
                // SetParameter leaves in cmmCMM is the one that runs.
                clsDALEmployeeAdditionDeductionParameter.SetParameter(ref cmmCMM, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Insert);
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // ExecuteScalar yields the first column of the first row. The unboxing cast needs
                // that value to be a boxed Int32, so no rows (null), DBNull, or a decimal or
                // bigint value throws. In that case the assignment never happens and the caller's
                // ref variable keeps its old value.
                rintPKRowJustInserted = (Int32)cmmCMM.ExecuteScalar();
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        // True here means the insert returned without throwing and the lookup succeeded; the
        // affected-row count is never checked.
        return blnSuccessful;
    }

    /// <summary>
    /// Runs the same insert on a connection and transaction owned by the caller, so several inserts
    /// and updates can commit or roll back together. It never opens, closes, commits or rolls back
    /// anything, and it never reassigns rcnn or rtrn despite the ref parameters. The caller must
    /// pass an open connection with rtrn begun on it.
    /// </summary>
    public bool InsertRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction,
        ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        clsDALEmployeeAdditionDeductionParameter clsDALEmployeeAdditionDeductionParameter = new clsDALEmployeeAdditionDeductionParameter();


        try
        {
            // There is no using block or clsConnection here because the connection's lifetime
            // belongs to the caller. Disposing it here would end the transaction for every later
            // command.
            SqlCommand cmmCMM = new SqlCommand();
            cmmCMM.CommandType = CommandType.StoredProcedure;
            strStoredProcedureName = "spInsertEmployeeAdditionDeduction";
            cmmCMM.CommandText = strStoredProcedureName;
            clsDALEmployeeAdditionDeductionParameter.SetParameter(ref cmmCMM, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Insert);
            cmmCMM.Connection = rcnn;
            // SqlClient requires a command on a connection with a pending local transaction to
            // carry that transaction. Leaving this unset makes ExecuteScalar throw
            // InvalidOperationException, and a transaction begun on a different connection is
            // rejected too.
            cmmCMM.Transaction = rtrn;
            // If this throws, the handlers rethrow without rolling back, so rolling back rtrn is
            // the caller's job. The key is read exactly as in the standalone overload.
            rintPKRowJustInserted = (Int32)cmmCMM.ExecuteScalar();
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }


    /// <summary>
    /// Sends one row to spUpdateEmployeeAdditionDeduction on a fresh connection. Returns false when
    /// the server reports 0 affected rows, so a caller can tell an update that touched nothing from
    /// one that did.
    /// </summary>
    public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;
        clsDALEmployeeAdditionDeductionParameter clsDALEmployeeAdditionDeductionParameter = new clsDALEmployeeAdditionDeductionParameter();

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateEmployeeAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                // The Update operation value selects what SetParameter builds. This method adds no
                // parameters of its own, so that set is all the procedure receives.
                clsDALEmployeeAdditionDeductionParameter.SetParameter(ref cmmCMM, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Update);
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Example: a reported count of 1 keeps the lookup result and 0 makes it false. A
                // -1 from a procedure with row counting off also keeps it, since only 0 is tested.
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }


    /// <summary>
    /// Runs the same update inside the caller's transaction. Unlike the transactional InsertRow, it
    /// checks the row count, returning false when 0 rows were affected and true otherwise. No
    /// connection-string lookup is involved.
    /// </summary>
    public bool UpdateRow(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction,
        ref SqlConnection rcnn, ref SqlTransaction rtrn)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        int intNumRowsAffected = 0;
        clsDALEmployeeAdditionDeductionParameter clsDALEmployeeAdditionDeductionParameter = new clsDALEmployeeAdditionDeductionParameter();

        try
        {
            SqlCommand cmmCMM = new SqlCommand();
            cmmCMM.CommandType = CommandType.StoredProcedure;
            strStoredProcedureName = "spUpdateEmployeeAdditionDeduction";
            cmmCMM.CommandText = strStoredProcedureName;
            clsDALEmployeeAdditionDeductionParameter.SetParameter(ref cmmCMM, vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation.Update);
            cmmCMM.Connection = rcnn;
            cmmCMM.Transaction = rtrn;
            intNumRowsAffected = cmmCMM.ExecuteNonQuery();
            // A false result rolls nothing back. The transaction stays pending, and the caller
            // decides whether to commit the other work in it or roll it all back.
            if (intNumRowsAffected == 0)
            {
                blnSuccessful = false;
            }
        }
        catch (SqlException Ex)
        {
            // The exception propagates with rtrn still pending. The caller's rollback or disposal
            // of the transaction decides what happens to earlier commands run in it.
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }

    public bool SelectByFKAdditionDeduction(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                // The parameter name here is @lngFK, not @lngPK as in SelectRow. Each procedure
                // binds by name, so the two names cannot be swapped.
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Several SelectByFK methods can load into one table in sequence. Rows returned by
                // more than one of them are merged by primary key if the table has one, and
                // duplicated otherwise.
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// Same shape as SelectByFKAdditionDeduction, differing only in the procedure called,
    /// spSelectByFKForEmployeeAdditionDeductionByEmployee. vintFK is sent unchanged with no range
    /// check, so 0 or a negative value simply reaches the procedure.
    /// </summary>
    public bool SelectByFKEmployee(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByEmployee";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                // Example: if the procedure returns 4 rows into an empty table, the count is 4 and
                // the lookup result is returned. If it returns none, the method returns false and
                // the table's rows are left as they were.
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    public bool SelectByFKLUPaymentMethod(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByLUPaymentMethod";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Load has to run inside the using block. The reader depends on the open
                // connection and cannot be read once the block disposes it.
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// Loads from spSelectByFKForEmployeeAdditionDeductionByBankAccount for vintFK. A false result
    /// means the table holds no rows, not that the key was rejected; errors arrive only as
    /// exceptions.
    /// </summary>
    public bool SelectByFKBankAccount(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByBankAccount";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// Fills the table from spSelectByFKForEmployeeAdditionDeductionByCustomer. Because the count
    /// covers the whole table, reusing a table that holds rows from another SelectByFK call makes
    /// this return true even when this procedure returned nothing.
    /// </summary>
    public bool SelectByFKCustomer(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByCustomer";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// Same pattern for spSelectByFKForEmployeeAdditionDeductionByBillingRate. Each call fetches a
    /// fresh connection string and opens and closes its own SqlConnection, so several calls in a
    /// row use one connection per call.
    /// </summary>
    public bool SelectByFKBillingRate(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByBillingRate";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// Loads rows from spSelectByFKForEmployeeAdditionDeductionByGeneralLedger for vintFK. The
    /// select methods have no transaction overload, so this read runs on its own connection, apart
    /// from any transaction passed to InsertRow or UpdateRow.
    /// </summary>
    public bool SelectByFKGeneralLedger(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByGeneralLedger";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    /// <summary>
    /// The last of the filtered selects, calling
    /// spSelectByFKForEmployeeAdditionDeductionByDepartment. Its results and exceptions follow the
    /// same rules as SelectRow.
    /// </summary>
    public bool SelectByFKDepartment(Int32 vintFK, ref dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionDataTable rdtEmployeeAdditionDeduction)
    {
        bool blnFound = true;
        string strStoredProcedureName = "";
        string strConnection = "";

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnFound = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForEmployeeAdditionDeductionByDepartment";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                rdtEmployeeAdditionDeduction.Load(cmmCMM.ExecuteReader());
                if (rdtEmployeeAdditionDeduction.Rows.Count == 0)
                {
                    blnFound = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnFound = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnFound = false;
            throw Ex;
        }
        return blnFound;
    }
    public bool DeleteByFKAdditionDeduction(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByAdditionDeduction";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                // Runs on its own connection with no transaction parameter, so the caller cannot
                // roll back a batch of these deletes together.
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// Same pattern through spDeleteByFKForEmployeeAdditionDeductionByEmployee. Rows change only on
    /// the server; copies loaded earlier by SelectByFKEmployee stay in the caller's table.
    /// </summary>
    public bool DeleteByFKEmployee(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByEmployee";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    public bool DeleteByFKLUPaymentMethod(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByLUPaymentMethod";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                // As in DeleteRow, only a count of exactly 0 turns the result false.
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// Deletes through spDeleteByFKForEmployeeAdditionDeductionByBankAccount. A database error such
    /// as a constraint conflict is rethrown by the handlers below instead of being reported as
    /// false.
    /// </summary>
    public bool DeleteByFKBankAccount(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByBankAccount";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// Runs spDeleteByFKForEmployeeAdditionDeductionByCustomer for vintFK. A false result is not an
    /// error; it only means the server reported zero affected rows or the lookup reported false.
    /// </summary>
    public bool DeleteByFKCustomer(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByCustomer";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// Same flow through spDeleteByFKForEmployeeAdditionDeductionByBillingRate. A false
    /// connection-string lookup still lets the delete run, and the method then returns false
    /// whatever the count.
    /// </summary>
    public bool DeleteByFKBillingRate(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByBillingRate";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// Executes spDeleteByFKForEmployeeAdditionDeductionByGeneralLedger on a connection separate
    /// from any the caller holds. It is therefore not part of a transaction passed to InsertRow or
    /// UpdateRow.
    /// </summary>
    public bool DeleteByFKGeneralLedger(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByGeneralLedger";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        return blnSuccessful;
    }
    /// <summary>
    /// The final delete in the set, through spDeleteByFKForEmployeeAdditionDeductionByDepartment.
    /// It returns true when the lookup succeeded and a nonzero count came back, false when either
    /// did not, and any exception propagates.
    /// </summary>
    public bool DeleteByFKDepartment(Int32 vintFK)
    {
        bool blnSuccessful = true;
        string strStoredProcedureName = "";
        string strConnection = "";
        int intNumRowsAffected = 0;

        try
        {
            clsConnection clsConnection = new clsConnection();
            blnSuccessful = clsConnection.GetConnectionString(ref strConnection);
            using (SqlConnection cnnCNN = new SqlConnection(strConnection))
            {
                SqlCommand cmmCMM = new SqlCommand();
                cmmCMM.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForEmployeeAdditionDeductionByDepartment";
                cmmCMM.CommandText = strStoredProcedureName;
                cmmCMM.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmCMM.Connection = cnnCNN;
                cnnCNN.Open();
                intNumRowsAffected = cmmCMM.ExecuteNonQuery();
                if (intNumRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnnCNN.Close();
            }
        }
        catch (SqlException Ex)
        {
            blnSuccessful = false;
            throw Ex;

        }
        catch (Exception Ex)
        {
            blnSuccessful = false;
            throw Ex;
        }
        // Example: lookup true with a count of 3 returns true, while lookup true with a count of 0
        // returns false.
        return blnSuccessful;
    }
}
}
