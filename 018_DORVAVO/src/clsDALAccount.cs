/*
 * Wraps account-related stored procedures on SQL Server. Each method gets a connection string from
 * clsConnection, opens its own connection and runs one named procedure. It then fills a
 * caller-supplied typed DataTable, returns a new key, or counts affected rows. The InsertRow and
 * UpdateRow overloads that take a connection and transaction run on the caller's open connection
 * inside that transaction, leaving commit and closing to the caller. Each method returns a bool
 * that is false when no rows come back or none are affected; exceptions are rethrown, so errors
 * reach the caller as exceptions rather than as false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen.Payroll.Enums;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so calls share no state and can come in any order; each method builds its own
    /// command and, apart from the transaction overloads, its own connection.
    /// </summary>
    public class clsDALAccount
    {
    /// <summary>
    /// Loads the rows spxSelectAccountLoginByAccountTypeForCompany returns for one company and
    /// account type into the table passed by ref. True means the connection-string lookup succeeded
    /// and the table holds at least one row afterwards.
    /// </summary>
    public bool SelectByAccountTypeForCompany(int vlngPKCompany, GalneRen.Payroll.Enums.AccountType vintenmAccountType, ref DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable rdtAccountLoginByAccountTypeForCompany)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            // The result starts as whatever GetConnectionString reports, and later steps only ever
            // set it to false. Example: lookup returns false, 3 rows load, and the method still
            // returns false.
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            // With the StoredProcedure command type, CommandText is taken as a procedure name
            // rather than SQL text, and the parameters added below are passed to it by name.
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectAccountLoginByAccountTypeForCompany"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany; 
            // The enum goes in as its underlying int value, so the numbers the procedure expects
            // must match the enum's numeric values.
            objSQLCommand.Parameters.Add("@lngenmAccountType", SqlDbType.Int).Value = (int)vintenmAccountType; 
            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            // The reader's rows are loaded into the table the caller passed in, not into a new
            // table, so the caller sees them through the same reference.
            rdtAccountLoginByAccountTypeForCompany.Load(objSQLCommand.ExecuteReader()); 
            // Rows.Count is taken over the whole table, so rows the caller left in it before the
            // call also count. Example: a table already holding 2 rows gives true even when the
            // procedure returns none.
            if (rdtAccountLoginByAccountTypeForCompany.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            // Both catch blocks rethrow, so on a database or other error the caller receives the
            // exception and no bool is returned; callers must handle exceptions themselves.
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Runs spxSelectAccountLoginForPortal with no parameters and loads every row it returns into
    /// the caller's table; the method returns false when the table ends up empty.
    /// </summary>
    public bool SelectForPortal(ref DORVAVO.Datasets.Extended.dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable rdtAccountLoginForPortalDataTable)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectAccountLoginForPortal"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccountLoginForPortalDataTable.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccountLoginForPortalDataTable.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Same flow as SelectForPortal, but it runs spxSelectCredentialForPortal and loads the result
    /// into the typed tblCredential table passed by ref.
    /// </summary>
    public bool SelectCredentialForPortal(ref DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable rdtCredentialForPortalDataTable)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectCredentialForPortal"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtCredentialForPortalDataTable.Load(objSQLCommand.ExecuteReader()); 
            if (rdtCredentialForPortalDataTable.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    public bool SelectAccountsByCompany(int vintFKCompany, ref DORVAVO.Datasets.Extended.dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable rdtAccountsByCompany)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectAccountsByCompany"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            // vintFKCompany goes straight to the Int parameter; no range or existence check
            // happens before the call, so 0 or a negative key is sent as is.
            objSQLCommand.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany; 
            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccountsByCompany.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccountsByCompany.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    public bool SelectAccountsByBureau(int vintFKBureau, ref DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable rdtAccountsByBureau)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectAccountsByBureau"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Parameters.Add("@lngFKBureau", SqlDbType.Int).Value = vintFKBureau; 
            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccountsByBureau.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccountsByBureau.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Takes no filter: spxSelectAccountsByDB is called with no parameters, and every row it
    /// returns is loaded.
    /// </summary>
    public bool SelectAccountsByDB(ref DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable rdtAccountsByDB)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectAccountsByDB"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccountsByDB.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccountsByDB.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Parameterless select that fills the pension sync intermediary table. Because an empty result
    /// and a failed connection-string lookup both give false, the bool alone cannot tell them
    /// apart; checking the table's row count can.
    /// </summary>
    public bool SelectPensionSyncIntermediary(ref DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable rdtPensionSyncIntermediary)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spxSelectPensionSyncIntermediary"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtPensionSyncIntermediary.Load(objSQLCommand.ExecuteReader()); 
            if (rdtPensionSyncIntermediary.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Reads one account by primary key through spSelect1Account. False means no row ended up in
    /// the table, or the connection-string lookup failed.
    /// </summary>
    public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spSelect1Account"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            // The key travels as @lngPK; the delete methods use the same parameter name.
            objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccount.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccount.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Loads every account that spSelectAllAccount returns into the caller's tblAccount table, with
    /// the same empty-means-false rule as the filtered selects.
    /// </summary>
    public bool SelectRows(ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spSelectAllAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccount.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccount.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Deletes by primary key through spDelete1Account and judges success by the affected-row
    /// count, without reading anything back.
    /// </summary>
    public bool DeleteRow(int vintPK)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";
        int intRowsAffected = 0;

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spDelete1Account"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            // ExecuteNonQuery returns the number of rows the procedure changed, or -1 when the
            // procedure turns row counting off. Only 0 is treated as failure, so -1 returns true.
            intRowsAffected = objSQLCommand.ExecuteNonQuery(); 
            if (intRowsAffected == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Runs spDeleteAllAccount with no key. A report of 0 rows affected returns false, so having
    /// nothing to delete also gives false.
    /// </summary>
    public bool DeleteRows()
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";
        int intRowsAffected = 0;

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spDeleteAllAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            intRowsAffected = objSQLCommand.ExecuteNonQuery(); 
            if (intRowsAffected == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Inserts one account row on its own connection and returns the new key through
    /// rintPKRowJustInserted. No result check sets the bool false here, so the bool reflects only
    /// the connection-string lookup.
    /// </summary>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";
        clsDALAccountParameter objParameter = new clsDALAccountParameter();

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spInsertAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            // The row's values become command parameters through
            // clsDALAccountParameter.SetParameter, called with the Insert operation; UpdateRow
            // calls the same helper with Update.
            objParameter.SetParameter(ref objSQLCommand, vdrAccount, clsEnum.enmSQLOperation.Insert); 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            // ExecuteScalar yields the first column of the first row, and the cast requires it to
            // be a boxed int. A null, or another numeric type such as decimal, makes the cast
            // throw, which the catch rethrows, and rintPKRowJustInserted then keeps its old value.
            rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar(); 
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Transaction overload: no connection is created, opened or closed here. rcnn must already be
    /// open and rtrn must belong to it, and the caller commits or rolls back. Both are passed by
    /// ref but never reassigned.
    /// </summary>
    public bool InsertRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        clsDALAccountParameter objParameter = new clsDALAccountParameter();

        try
        {
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spInsertAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            objParameter.SetParameter(ref objSQLCommand, vdrAccount, clsEnum.enmSQLOperation.Insert); 
            // SqlClient requires a command on a connection with a pending local transaction to
            // carry that transaction, so both assignments must come before executing.
            objSQLCommand.Connection = rcnn; 
            objSQLCommand.Transaction = rtrn; 
            // Same int cast as the other InsertRow. The new row becomes permanent only when the
            // caller commits rtrn, so a rollback discards it along with the returned key's row.
            rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar(); 

        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Updates one account from the row's values via spUpdateAccount, on a connection opened and
    /// closed inside the call.
    /// </summary>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";
        int intRowsAffected = 0;
        clsDALAccountParameter objParameter = new clsDALAccountParameter();

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spUpdateAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            // Which row gets updated depends on the parameters SetParameter builds from vdrAccount
            // for the Update operation.
            objParameter.SetParameter(ref objSQLCommand, vdrAccount, clsEnum.enmSQLOperation.Update); 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            // Example: the procedure updates 1 row, giving true; it matches nothing, giving 0 and
            // false; it suppresses row counts, giving -1 and true.
            intRowsAffected = objSQLCommand.ExecuteNonQuery(); 
            if (intRowsAffected == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Transactional UpdateRow: it runs on the caller's open connection and transaction. A false
    /// return for 0 rows affected rolls nothing back, so the caller decides whether to commit.
    /// </summary>
    public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        int intRowsAffected = 0;
        clsDALAccountParameter objParameter = new clsDALAccountParameter();

        try
        {
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spUpdateAccount"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            objParameter.SetParameter(ref objSQLCommand, vdrAccount, clsEnum.enmSQLOperation.Update); 
            objSQLCommand.Connection = rcnn; 
            objSQLCommand.Transaction = rtrn; 
            // The rows-affected count from the caller's transaction is checked the same way as in
            // the non-transactional overload.
            intRowsAffected = objSQLCommand.ExecuteNonQuery(); 
            if (intRowsAffected == 0)
            {
                blnOperationOK = false;
            }
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    public bool SelectByFKCredential(int vintFK, ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spSelectByFKForAccountByCredential"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            objSQLCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            rdtAccount.Load(objSQLCommand.ExecuteReader()); 
            if (rdtAccount.Rows.Count == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
    /// <summary>
    /// Deletes the accounts tied to one credential key. The bool only says whether the procedure
    /// reported any affected rows, not how many.
    /// </summary>
    public bool DeleteByFKCredential(int vintFK)
    {
        bool blnOperationOK = true;
        string strStoredProcedureName = "";
        string strConnectString = "";
        int intRowsAffected = 0;

        try
        {
            clsConnection objConnection = new clsConnection();
            blnOperationOK = objConnection.GetConnectionString(ref strConnectString); 
            System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectString);
            System.Data.SqlClient.SqlCommand objSQLCommand = new System.Data.SqlClient.SqlCommand();
            objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure; 
            strStoredProcedureName = "spDeleteByFKForAccountByCredential"; 
            objSQLCommand.CommandText = strStoredProcedureName; 
            objSQLCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK; 

            objSQLCommand.Connection = objSQLConnection; 
            objSQLConnection.Open(); 

            // A count of 2 and a count of 1 both give true; only 0 gives false.
            intRowsAffected = objSQLCommand.ExecuteNonQuery(); 
            if (intRowsAffected == 0)
            {
                blnOperationOK = false;
            }
            objSQLConnection.Close();
        }
        catch (System.Data.SqlClient.SqlException sqlexc)
        {
            blnOperationOK = false;
            throw sqlexc;
        }
        catch (Exception exc)
        {
            blnOperationOK = false;
            throw exc;
        }
        finally
        {
        }
        return blnOperationOK;
    }
}
}
