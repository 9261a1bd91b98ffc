/*
 * Wraps each Person stored procedure on SQL Server in a public method that returns a bool, and
 * passes rows back through ref typed tables or a ref key. Every method that manages its own
 * connection follows the same steps. clsConnection supplies a connection string, and a fresh
 * SqlConnection and a StoredProcedure SqlCommand are built. Parameters are bound, the connection
 * is opened and then closed in a finally, and any exception is rethrown to the caller. Reads load
 * a DataTable and report whether it holds rows, while deletes and updates report whether any row
 * was affected. The InsertRow and UpdateRow overloads that take a connection and transaction let a
 * caller run several writes as one unit of work, with parameter binding handed to
 * clsDALPersonParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields: each call builds its own clsConnection, connection and command, so an
    /// instance keeps no state between calls and one instance can serve any sequence of calls.
    /// </summary>
    public class clsDALPerson
    {
        /// <summary>
        /// Loads the person whose key equals vintPK into the caller's table via spSelect1Person and
        /// returns whether the table ends up with rows. For example, a key with no matching row
        /// leaves Rows.Count at 0 and returns false without throwing.
        /// </summary>
        public bool SelectRow(int vintPK,
         ref dstPerson.tblPersonDataTable rdtPerson)
        {
            // This initial true is overwritten by the connection-string lookup below, so it only
            // matters if that line is moved.
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                // GetConnectionString fills strConnection through ref, and its bool result becomes
                // the provisional return value; later steps can only turn it false, so a false
                // here stays false even when rows are loaded.
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSelect1Person = new SqlCommand();
                cmdSelect1Person.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spSelect1Person";
                cmdSelect1Person.CommandText = strSQLStoredProc;

                // The key is bound as a typed Int parameter rather than written into the command
                // text, so the value travels apart from the procedure name.
                cmdSelect1Person.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmdSelect1Person.Connection = cnn;
                // Open sits outside the inner try, so a failed Open skips the finally and goes
                // straight to the outer catch clauses.
                cnn.Open();
                try
                {
                // DataTable.Load appends to whatever the caller's table already holds, so the
                // count below includes earlier rows; pass a cleared table if the result should
                // reflect only this query.
                rdtPerson.Load(cmdSelect1Person.ExecuteReader());
                if (rdtPerson.Rows.Count == 0)
                {
                    bRecordFound = false;
                }
                }
                finally
                {
                    // Closing in finally releases the connection even when ExecuteReader or Load
                    // throws; the exception then continues to the outer catch.
                    cnn.Close();
                }

            }
            catch (SqlException SQLExcep)
            {
                // Both catch clauses rethrow, so database and other failures reach the caller as
                // exceptions, and false is returned only for an empty result or a false
                // connection-string lookup.
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            // Reached only when no exception occurred; the value combines the connection-string
            // result with the empty-table check.
            return (bRecordFound);
        }
        /// <summary>
        /// Loads every row spSelectAllPerson returns, with no parameters, into the caller's table;
        /// false means the table is empty afterwards or the connection-string lookup reported
        /// false.
        /// </summary>
        public bool SelectRows(ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSelectAllPersons = new SqlCommand();
                cmdSelectAllPersons.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spSelectAllPerson";
                cmdSelectAllPersons.CommandText = strSQLStoredProc;

                cmdSelectAllPersons.Connection = cnn;
                cnn.Open();
                try
                {
                // As in SelectRow, Load adds to existing rows, so a table that already held rows
                // returns true even when the procedure returns none.
                rdtPerson.Load(cmdSelectAllPersons.ExecuteReader());
                if (rdtPerson.Rows.Count == 0)
                {
                    bRecordFound = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            return (bRecordFound);
        }

        /// <summary>
        /// Runs spDelete1Person for key vintPK and uses the affected-row count as the outcome: 1 or
        /// more keeps the connection-string result, while 0 means no row matched and gives false.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool bDeleteOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnect = new clsConnection();
                bDeleteOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spDelete1Person";
                cmdDelete.CommandText = strSQLStoredProc;
                cmdDelete.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                cmdDelete.Connection = cnn;
                cnn.Open();
                try
                {
                // ExecuteNonQuery returns the rows affected by the procedure; if the procedure
                // turns row counting off it returns -1, which is not 0 and so reads as success.
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    bDeleteOK = false;//pessimism came true!
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bDeleteOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bDeleteOK = false;
                throw GenExcep;
            }
            return (bDeleteOK);
        }
        /// <summary>
        /// Runs spDeleteAllPerson with no parameters; on an already empty table zero rows are
        /// affected and the method returns false even though nothing failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool bDeleteOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnect = new clsConnection();
                bDeleteOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spDeleteAllPerson";
                cmdDelete.CommandText = strSQLStoredProc;

                cmdDelete.Connection = cnn;
                cnn.Open();
                try
                {
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    bDeleteOK = false;//pessimism came true!
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bDeleteOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bDeleteOK = false;
                throw GenExcep;
            }
            return (bDeleteOK);
        }

        /// <summary>
        /// Inserts vdrPerson on its own connection and hands back the new key through
        /// rintPKRowJustInserted. The key is taken from the first column of the first row the
        /// procedure returns. There is no rows-affected check, so the return value is the
        /// connection-string result unless an exception is thrown.
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted)
        {
            bool bInsertOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            clsDALPersonParameter clsParameter = new clsDALPersonParameter();
            try
            {
                clsConnection clsConnect = new clsConnection();
                bInsertOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdInsert = new SqlCommand();
                cmdInsert.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spInsertPerson";
                cmdInsert.CommandText = strSQLStoredProc;
                // SetParameter builds the parameter list from the row for the Insert operation and
                // receives the command by ref; it must run before execution, since the command
                // text alone carries no values.
                clsParameter.SetParameter(ref cmdInsert, vdrPerson,
                  clsEnum.enmSQLOperation.Insert);

                cmdInsert.Connection = cnn;
                cnn.Open();
                try
                {
                // The unboxing cast requires the procedure's scalar to be an int. A decimal,
                // bigint or null result makes the cast throw, the finally closes the connection,
                // and the caller gets the exception with rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bInsertOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bInsertOK = false;
                throw GenExcep;
            }
            return (bInsertOK);
        }
        /// <summary>
        /// Performs the same insert as the other overload, but on the caller's connection and
        /// transaction. The caller must have opened rcnn and begun rtrn on it, and remains
        /// responsible for commit, rollback and closing. No connection string is read, so the
        /// method returns true whenever the scalar casts to int.
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted,
          ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bInsertOK = true;//optimism
            string strSQLStoredProc = "";
            clsDALPersonParameter clsParameter = new clsDALPersonParameter();
            try
            {
                SqlCommand cmdInsert = new SqlCommand();
                cmdInsert.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spInsertPerson";
                cmdInsert.CommandText = strSQLStoredProc;
                clsParameter.SetParameter(ref cmdInsert, vdrPerson,
                  clsEnum.enmSQLOperation.Insert);

                cmdInsert.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending local transaction to
                // carry that transaction; without this assignment, execution throws
                // InvalidOperationException.
                cmdInsert.Transaction = rtrn;

                // With no finally here, a failure leaves rcnn open and rtrn pending, so the caller
                // decides whether to roll back the whole unit of work.
                rintPKRowJustInserted = (int)cmdInsert.ExecuteScalar();
            }
            catch (SqlException SQLExcep)
            {
                bInsertOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bInsertOK = false;
                throw GenExcep;
            }
            return (bInsertOK);
        }


        /// <summary>
        /// Sends vdrPerson's values to spUpdatePerson using the Update parameter set from
        /// clsDALPersonParameter; 0 affected rows, such as a key that no longer exists, returns
        /// false.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson)
        {
            bool bUpdateOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            clsDALPersonParameter clsParameter = new clsDALPersonParameter();
            int intRowsAffected = 0;
            try
            {
                clsConnection clsConnect = new clsConnection();
                bUpdateOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdUpdate = new SqlCommand();
                cmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spUpdatePerson";
                cmdUpdate.CommandText = strSQLStoredProc;
                clsParameter.SetParameter(ref cmdUpdate, vdrPerson,
                  clsEnum.enmSQLOperation.Update);

                cmdUpdate.Connection = cnn;
                cnn.Open();
                try
                {
                // The same -1 rule as in DeleteRow applies: only an explicit count of 0 is treated
                // as a missed update.
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    bUpdateOK = false;//pessimism came true!
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bUpdateOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bUpdateOK = false;
                throw GenExcep;
            }
            return (bUpdateOK);
        }

        /// <summary>
        /// This transactional form of UpdateRow runs on the caller's open rcnn inside rtrn without
        /// opening or closing anything. It returns false only when no row was affected, so the
        /// caller can roll back on a missed update.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson,
          ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bUpdateOK = true;//optimism
            string strSQLStoredProc = "";
            clsDALPersonParameter clsParameter = new clsDALPersonParameter();

            int intRowsAffected = 0;
            try
            {
                SqlCommand cmdUpdate = new SqlCommand();
                cmdUpdate.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spUpdatePerson";
                cmdUpdate.CommandText = strSQLStoredProc;
                clsParameter.SetParameter(ref cmdUpdate, vdrPerson,
                  clsEnum.enmSQLOperation.Update);

                cmdUpdate.Connection = rcnn;
                cmdUpdate.Transaction = rtrn;

                // Because no connection-string lookup runs here, the return value depends only on
                // this count and on whether an exception is thrown.
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    bUpdateOK = false;//pessimism came true!
                }
            }
            catch (SqlException SQLExcep)
            {
                bUpdateOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bUpdateOK = false;
                throw GenExcep;
            }
            return (bUpdateOK);
        }
        /// <summary>
        /// Loads persons whose company key equals vintFK via spSelectByFKForPersonByCompany; the
        /// result follows the same rules as SelectRow, including appending to rows already in the
        /// table.
        /// </summary>
        public bool SelectByFKCompany(
           int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSelectByFKForPersonByCompany = new SqlCommand();
                cmdSelectByFKForPersonByCompany.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spSelectByFKForPersonByCompany";
                cmdSelectByFKForPersonByCompany.CommandText = strSQLStoredProc;

                cmdSelectByFKForPersonByCompany.Parameters.Add
                   ("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmdSelectByFKForPersonByCompany.Connection = cnn;
                cnn.Open();
                try
                {
                rdtPerson.Load(cmdSelectByFKForPersonByCompany.ExecuteReader());
                if (rdtPerson.Rows.Count == 0)
                {
                    bRecordFound = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            return (bRecordFound);
        }
        public bool SelectByFKLUTitle(
           int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSelectByFKForPersonByLUTitle = new SqlCommand();
                cmdSelectByFKForPersonByLUTitle.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spSelectByFKForPersonByLUTitle";
                cmdSelectByFKForPersonByLUTitle.CommandText = strSQLStoredProc;

                cmdSelectByFKForPersonByLUTitle.Parameters.Add
                   ("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmdSelectByFKForPersonByLUTitle.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPerson.Load(cmdSelectByFKForPersonByLUTitle.ExecuteReader());
                    if (rdtPerson.Rows.Count == 0)
                    {
                        bRecordFound = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            return (bRecordFound);
        }
        /// <summary>
        /// Deletes the persons linked to company key vintFK; a company with no persons affects zero
        /// rows and returns false even though nothing failed.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool bDeleteOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnect = new clsConnection();
                bDeleteOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spDeleteByFKForPersonByCompany";
                cmdDelete.CommandText = strSQLStoredProc;
                cmdDelete.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmdDelete.Connection = cnn;
                cnn.Open();
                try
                {
                    intRowsAffected = cmdDelete.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        bDeleteOK = false;//pessimism came true!
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bDeleteOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bDeleteOK = false;
                throw GenExcep;
            }
            return (bDeleteOK);
        }
        /// <summary>
        /// Works like DeleteByFKCompany but runs spDeleteByFKForPersonByLUTitle, so false again
        /// only means no rows were affected.
        /// </summary>
        public bool DeleteByFKLUTitle(int vintFK)
        {
            bool bDeleteOK = true;//optimism
            string strSQLStoredProc = "";
            string strConnect = "";
            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnect = new clsConnection();
                bDeleteOK = clsConnect.GetConnectionString(ref strConnect);
                SqlConnection cnn = new SqlConnection(strConnect);

                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spDeleteByFKForPersonByLUTitle";
                cmdDelete.CommandText = strSQLStoredProc;
                cmdDelete.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmdDelete.Connection = cnn;
                cnn.Open();
                try
                {
                    intRowsAffected = cmdDelete.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        bDeleteOK = false;//pessimism came true!
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bDeleteOK = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bDeleteOK = false;
                throw GenExcep;
            }
            return (bDeleteOK);
        }
        public bool SelectPersonForCompanyByContactType(
            int vlngenmContactType,
            int vlngPKCompany,
            ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSelectPersonForCompanyByContactType = new SqlCommand();
                cmdSelectPersonForCompanyByContactType.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spxSelectPersonForCompanyByContactType";
                cmdSelectPersonForCompanyByContactType.CommandText = strSQLStoredProc;

                // With CommandType.StoredProcedure the parameters are matched by name, so their
                // order here does not matter, but each name must match the procedure's declaration
                // exactly.
                cmdSelectPersonForCompanyByContactType.Parameters.Add(
                "@lngenmContactType", System.Data.SqlDbType.Int).Value = vlngenmContactType;
                cmdSelectPersonForCompanyByContactType.Parameters.Add(
                   "@lngFKCompany", System.Data.SqlDbType.Int).Value = vlngPKCompany;

                cmdSelectPersonForCompanyByContactType.Connection = cnn;
                cnn.Open();
                try
                {
                    rdtPerson.Load(cmdSelectPersonForCompanyByContactType.ExecuteReader());
                    if (rdtPerson.Rows.Count == 0)
                    {
                        bRecordFound = false;
                    }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            return (bRecordFound);
        }
        /// <summary>
        /// Unlike the other reads, this fills a dstxCompanyContacts view table rather than the
        /// person table, from spxSelectContactByCompany filtered by vintFKCompany; the found and
        /// not-found rules match SelectRow.
        /// </summary>
        public bool SelectContactsByCompany(
           int vintFKCompany,
           ref dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
        {
            bool bRecordFound = true;//Optimism
            string strSQLStoredProc = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnect = new clsConnection();
                bRecordFound = clsConnect.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);

                SqlCommand cmdSearchContactByCompany = new SqlCommand();
                cmdSearchContactByCompany.CommandType = System.Data.CommandType.StoredProcedure;
                strSQLStoredProc = "spxSelectContactByCompany";
                cmdSearchContactByCompany.CommandText = strSQLStoredProc;

                cmdSearchContactByCompany.Parameters.Add
                 ("@lngFKCompany", System.Data.SqlDbType.Int).Value = vintFKCompany;

                cmdSearchContactByCompany.Connection = cnn;
                cnn.Open();
                try
                {
                // Load appends here too, so reusing one table across several companies accumulates
                // their contacts unless the caller clears it first.
                rdtCompanyContacts.Load(cmdSearchContactByCompany.ExecuteReader());
                if (rdtCompanyContacts.Rows.Count == 0)
                {
                    bRecordFound = false;
                }
                }
                finally
                {
                    cnn.Close();
                }
            }
            catch (SqlException SQLExcep)
            {
                bRecordFound = false;
                throw SQLExcep;
            }
            catch (Exception GenExcep)
            {
                bRecordFound = false;
                throw GenExcep;
            }
            return (bRecordFound);
        }
    }
}
