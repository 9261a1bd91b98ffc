/*
 * Reads, deletes, inserts and updates rows of tblPayNI through named SQL Server stored procedures:
 * by the row's own key, all at once, or by either of two foreign keys, Pay and LUNICode. Each
 * method without connection arguments gets a connection string from clsConnection, opens its own
 * SqlConnection, runs a single command and closes it. The insert and update overloads that take a
 * connection and a transaction instead run inside the caller's open transaction, and the caller
 * commits or rolls back. Row values for insert and update are bound by
 * clsDALPayNIParameter.SetParameter, which is given the operation. A false return signals nothing
 * found or changed, while errors arrive as exceptions.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Data.Common;
using DORVAVO.Datasets.Standard;
using static DORVAVO.Datasets.Standard.dstPayNI;

namespace DORVAVO
{
    // DAL specific class for tblPayNI
    public class clsDALPayNI
    {
        // Select row from tblPayNI
        public bool SelectRow(int vintPK, ref tblPayNIDataTable rdtPayNI)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // The return value starts from the connection-string lookup. Later steps can only
                // lower it to false, so a false here is returned even when rows load.
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1PayNI";
                mySqlCommand.CommandText = strSQL;
                // The key is bound by name to "@lngPK" as a SQL int; for example, vintPK 12 asks
                // for the row keyed 12.
                mySqlCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // Load adds the fetched rows to the table the caller supplied rather than clearing
                // it first, so any earlier rows remain.
                rdtPayNI.Load(mySqlCommand.ExecuteReader());
                // The check counts all rows in the table, old ones included. A table that already
                // held rows returns true even if the key matched nothing.
                if (rdtPayNI.Rows.Count==0)
                {
                    blnRetVal = false;
                }
                // Only the successful path reaches this close; an exception goes straight to the
                // catch blocks.
                myConnection.Close();
            }
            catch (SqlException exc)
            {
                // Both handlers rethrow, so a database failure never surfaces as a false return.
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

        // Select rows from tblPayNI
        public bool SelectRows(ref tblPayNIDataTable rdtPayNI)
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
                // This procedure takes no parameters and returns the whole table.
                strSQL = "spSelectAllPayNI";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                rdtPayNI.Load(mySqlCommand.ExecuteReader());
                if (rdtPayNI.Rows.Count==0)
                {
                    // False means the table ended up with no rows; when an empty table was passed
                    // in, tblPayNI itself is empty.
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

        // Delete row from tblPayNI 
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
                strSQL = "spDelete1PayNI";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // Only an affected-row count of exactly 0 counts as failure. A -1, which is
                // reported when the procedure disables row counting, still returns true.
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

        // Delete rows from tblPayNI 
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
                // No parameters are bound, so the procedure's own definition decides which rows
                // are deleted.
                strSQL = "spDeleteAllPayNI";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowsAffected = mySqlCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    // This returns false when there was nothing to delete, for example when called
                    // twice in a row.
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

        // insert row into tblPayNI
        public bool InsertRow(tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            clsDALPayNIParameter objDALPayNIParameter = new clsDALPayNIParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertPayNI";
                mySqlCommand.CommandText = strSQL;
                // The Insert flag tells SetParameter which values to bind. This must happen before
                // execution because the procedure reads its arguments when it runs.
                objDALPayNIParameter.SetParameter(ref mySqlCommand, vdrPayNI, clsEnum.enmSQLOperation.Insert);
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // The first column of the first result row is taken as the new key. The cast
                // succeeds only for a boxed int, so a null result or a decimal or long value
                // throws and the ref argument keeps its prior value.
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
            // Apart from a false connection-string lookup, the result is true whenever the insert
            // completes without an exception; no count is checked.
            return blnRetVal;
        }

        // insert row into tblPayNI used in transaction
        public bool InsertRow(tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            clsDALPayNIParameter objDALPayNIParameter = new clsDALPayNIParameter();
            try
            {
                // Nothing is opened here. rcnn must already be open with rtrn begun on it, and
                // this method never commits, rolls back or closes them.
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertPayNI";
                mySqlCommand.CommandText = strSQL;
                objDALPayNIParameter.SetParameter(ref mySqlCommand, vdrPayNI, clsEnum.enmSQLOperation.Insert);
                mySqlCommand.Connection = rcnn;
                // SqlClient will not run a command on a connection with a pending local
                // transaction unless the command is enlisted, so this line is needed. It also ties
                // the insert to the caller's commit or rollback.
                mySqlCommand.Transaction = rtrn;
                // The key-retrieval and cast rule is the same as in the other insert; the key
                // names a lasting row only after the caller commits.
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
            return blnRetVal;
        }

        // update row in tblPayNI
        public bool UpdateRow(tblPayNIRow vdrPayNI)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnectionString = "";
            int intRowUpdated = 0;
            clsDALPayNIParameter objDALPayNIParameter = new clsDALPayNIParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                blnRetVal = objClsConnection.GetConnectionString(ref strConnectionString);
                SqlConnection myConnection = new SqlConnection(strConnectionString);
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePayNI";
                mySqlCommand.CommandText = strSQL;
                // The Update flag makes the parameter helper bind what the update procedure needs,
                // which is not the same set as for an insert.
                objDALPayNIParameter.SetParameter(ref mySqlCommand, vdrPayNI, clsEnum.enmSQLOperation.Update);
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowUpdated = mySqlCommand.ExecuteNonQuery();
                // A count of 0 returns false, for example when no stored row carries the key held
                // in the row.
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

        // update row in tblPayNI used in transaction
        public bool UpdateRow(tblPayNIRow vdrPayNI, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            int intRowUpdated = 0;
            clsDALPayNIParameter objDALPayNIParameter = new clsDALPayNIParameter();
            try
            {
                SqlCommand mySqlCommand = new SqlCommand();
                mySqlCommand.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePayNI";
                mySqlCommand.CommandText = strSQL;
                objDALPayNIParameter.SetParameter(ref mySqlCommand, vdrPayNI, clsEnum.enmSQLOperation.Update);
                // The caller's connection and transaction are used as given; neither is opened,
                // committed or closed here.
                mySqlCommand.Connection = rcnn;
                mySqlCommand.Transaction = rtrn;
                // An update made here is counted at once but stays uncommitted until the caller
                // commits rtrn.
                intRowUpdated = mySqlCommand.ExecuteNonQuery();
                if (intRowUpdated == 0)
                {
                    // False leaves the transaction open, so rolling it back is the caller's
                    // decision.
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

        // Select by FK for Pay on tblPayNI
        public bool SelectByFKPay(int vintFK, ref tblPayNIDataTable rdtPayNI)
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
                // This procedure filters on the Pay foreign key, so several rows can come back for
                // one value.
                strSQL = "spSelectByFKForPayNIByPay";
                mySqlCommand.CommandText = strSQL;
                // The foreign key is bound as "@lngFK", a different name from the "@lngPK" used by
                // the key-based methods.
                mySqlCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                rdtPayNI.Load(mySqlCommand.ExecuteReader());
                // As with the other selects, pre-existing rows in the caller's table count toward
                // this check.
                if (rdtPayNI.Rows.Count==0)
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

        // Select by FK for LUNICode on tblPayNI
        public bool SelectByFKLUNICode(int vintFK, ref tblPayNIDataTable rdtPayNI)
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
                // This is the same pattern as SelectByFKPay, but the procedure filters on the
                // LUNICode foreign key.
                strSQL = "spSelectByFKForPayNIByLUNICode";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                // The rows are added to the caller's table, so calling this and SelectByFKPay on
                // one table gathers both result sets together.
                rdtPayNI.Load(mySqlCommand.ExecuteReader());
                if (rdtPayNI.Rows.Count==0)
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

        // Delete row from tblPayNI for Pay
        public bool DeleteByFKPay(int vintFK)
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
                // This deletes by the Pay foreign key, so one call can remove several rows.
                strSQL = "spDeleteByFKForPayNIByPay";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowsAffected = mySqlCommand.ExecuteNonQuery();
                // False means no row had that Pay key. Any count above 0, for example 3, returns
                // true.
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

        // Delete row from tblPayNI for LUNICode
        public bool DeleteByFKLUNICode(int vintFK)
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
                // This deletes every row whose LUNICode foreign key matches vintFK.
                strSQL = "spDeleteByFKForPayNIByLUNICode";
                mySqlCommand.CommandText = strSQL;
                mySqlCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                mySqlCommand.Connection = myConnection;
                myConnection.Open();
                intRowsAffected = mySqlCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    // False is returned only when no row matched; the count itself is not passed
                    // back to the caller.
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
            // The result is true unless the connection-string lookup returned false or nothing was
            // deleted; failures arrive as exceptions.
            return blnRetVal;
        }
    }
}
