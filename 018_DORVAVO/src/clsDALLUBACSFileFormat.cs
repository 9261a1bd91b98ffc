/*
 * Reads, deletes, inserts and updates rows of one lookup table, each time through a named SQL
 * Server stored procedure. Each method that takes no connection argument gets a connection string
 * from clsConnection, opens its own SqlConnection, runs one command and then closes it. The insert
 * and update overloads that take a connection and a transaction run on the caller's open
 * connection inside the caller's transaction, and leave opening, committing and closing to the
 * caller. Row values reach the insert and update procedures through
 * clsDALLUBACSFileFormatParameter.SetParameter, which is told which operation it is filling for. A
 * false return means nothing was found or changed, while database and other errors reach the
 * caller as exceptions.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Data.Common;
using DORVAVO.Datasets.Standard;
using static DORVAVO.Datasets.Standard.dstLUBACSFileFormat;

namespace DORVAVO
{
    // DAL specific class for tblLUBACSFileFormat
    public class clsDALLUBACSFileFormat
    {
        // Select row from tblLUBACSFileFormat
        public bool SelectRow(int vintPK, ref tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // The lookup's result seeds the return value, and no later step sets it back to
                // true, so a false here is returned even if the query then loads rows.
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                // With StoredProcedure as the command type, CommandText holds a procedure name and
                // parameters bind to it by name, so "@lngPK" must match the name the procedure
                // declares.
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1LUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                // The key is sent as a SQL int to match the int argument; for example, vintPK 7
                // asks the procedure for the row keyed 7.
                mySqlCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // Load adds the reader's rows to the table the caller passed in rather than
                // replacing its contents, so any rows the table already held stay in it.
                rdtLUBACSFileFormat.Load(mySqlCommand.ExecuteReader());
                // The test counts every row in the table, including rows that were there before. A
                // table passed in with 2 rows gives true even when the key matches nothing, while
                // an empty table and no match gives false.
                if (rdtLUBACSFileFormat.Rows.Count==0)
                {
                    blnRetVal = false;
                }
                // This is reached only when nothing threw; on an exception, control leaves through
                // the catch blocks without passing here.
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                // Both catch blocks rethrow, so the caller sees every failure as an exception and
                // never as a false return.
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        // Select rows from tblLUBACSFileFormat
        public bool SelectRows(ref tblLUBACSFileFormatDataTable rdtLUBACSFileFormat)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                // The all-rows procedure takes no parameters, so the command's parameter
                // collection stays empty.
                strSQL = "spSelectAllLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // As in SelectRow, the loaded rows are added to whatever the caller's table
                // already holds.
                rdtLUBACSFileFormat.Load(mySqlCommand.ExecuteReader());
                if (rdtLUBACSFileFormat.Rows.Count==0)
                {
                    // False here means the table ended up empty. For an empty table passed in,
                    // that means the lookup table currently has no rows.
                    blnRetVal = false;
                }
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        // Delete row from tblLUBACSFileFormat 
        public bool DeleteRow(int vintPK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDelete1LUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                // The key is bound the same way as in SelectRow, so the delete procedure receives
                // the same "@lngPK" argument.
                mySqlCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // ExecuteNonQuery returns the count of affected rows, and only exactly 0 counts as
                // failure. A key with no row returns false, but a -1, which is reported when the
                // procedure turns row counting off, still returns true.
                intRowsAffected = mySqlCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        // Delete rows from tblLUBACSFileFormat 
        public bool DeleteRows()
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                // The delete-all procedure runs with no parameters, so nothing here narrows which
                // rows it removes.
                strSQL = "spDeleteAllLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowsAffected = mySqlCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    // This also returns false when the table was already empty, for example on a
                    // second call straight after a successful one.
                    blnRetVal = false;
                }
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        // insert row into tblLUBACSFileFormat
        public bool InsertRow(tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref int rintPKRowJustInserted)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            // The parameter helper is created before the try, and a fresh one is made on every
            // call; no state is kept between calls.
            clsDALLUBACSFileFormatParameter objDALLUBACSFileFormatParameter = new clsDALLUBACSFileFormatParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                // Parameters must be bound before execution. The Insert flag tells SetParameter
                // which set of row values to add for the insert procedure.
                objDALLUBACSFileFormatParameter.SetParameter(ref mySqlCommand, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Insert);
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // and this is taken as the new key. The cast needs a boxed int there, so a null
                // result or a value of another numeric type throws, and rintPKRowJustInserted then
                // keeps the value the caller passed in.
                rintPKRowJustInserted = (int)mySqlCommand.ExecuteScalar();
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            // No count is checked here: apart from the connection-string result, the return is
            // true whenever the insert completes without an exception.
            return blnRetVal;
        }

        // insert row into tblLUBACSFileFormat used in transaction
        public bool InsertRow(tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            clsDALLUBACSFileFormatParameter objDALLUBACSFileFormatParameter = new clsDALLUBACSFileFormatParameter();
            try
            {
                // No connection is created here. rcnn must already be open and rtrn begun on it,
                // and this method never commits, rolls back or closes either of them.
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                objDALLUBACSFileFormatParameter.SetParameter(ref mySqlCommand, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Insert);
                mySqlCommand.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command is enlisted in it, so this assignment is needed
                // for the call to work. It also means a rollback by the caller undoes the insert.
                mySqlCommand.Transaction = rtrn;
                // The same key-retrieval rule and cast apply as in the other overload. The key
                // only refers to a lasting row once the caller commits rtrn.
                rintPKRowJustInserted = (int)mySqlCommand.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            // Since there is no connection-string lookup here, the result is always true when this
            // line is reached; every failure leaves as an exception.
            return blnRetVal;
        }

        // update row in tblLUBACSFileFormat
        public bool UpdateRow(tblLUBACSFileFormatRow vdrLUBACSFileFormat)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            int intRowUpdated = 0;
            clsDALLUBACSFileFormatParameter objDALLUBACSFileFormatParameter = new clsDALLUBACSFileFormatParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                // The Update flag lets the parameter helper bind what the update procedure needs
                // for this row, which differs from the insert case.
                objDALLUBACSFileFormatParameter.SetParameter(ref mySqlCommand, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Update);
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowUpdated = mySqlCommand.ExecuteNonQuery();
                // A count of 0 gives false, for example when no stored row has the key the row
                // carries.
                if (intRowUpdated == 0)
                {
                    blnRetVal = false;
                }
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        // update row in tblLUBACSFileFormat used in transaction
        public bool UpdateRow(tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            int intRowUpdated = 0;
            clsDALLUBACSFileFormatParameter objDALLUBACSFileFormatParameter = new clsDALLUBACSFileFormatParameter();
            try
            {
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateLUBACSFileFormat";
                mySqlCommand.CommandText = strSQL;
                objDALLUBACSFileFormatParameter.SetParameter(ref mySqlCommand, vdrLUBACSFileFormat, clsEnum.enmSQLOperation.Update);
                mySqlCommand.Connection = rcnn;
                // The command joins the caller's transaction, so the update stays uncommitted
                // until the caller commits rtrn.
                mySqlCommand.Transaction = rtrn;
                intRowUpdated = mySqlCommand.ExecuteNonQuery();
                if (intRowUpdated == 0)
                {
                    // A count of 0 gives false, but the transaction is left open; it is up to the
                    // caller to decide whether to roll back.
                    blnRetVal = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }
    }
}
