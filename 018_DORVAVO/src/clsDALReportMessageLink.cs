/*
 * Reads, inserts, updates and deletes report message link rows through named stored procedures,
 * and fills a typed DataTable or reads a typed row. Each method without connection arguments gets
 * a connection string from clsConnection, opens a new SqlConnection, runs one procedure and closes
 * the connection. The insert and update overloads that take a connection and a transaction instead
 * run on the caller's connection inside that transaction. Insert and update leave parameter
 * building to clsDALReportMessageLinkParameter.SetParameter. The Boolean result is false for an
 * empty result set, zero affected rows or a false connection-string lookup, and errors reach the
 * caller as rethrown exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so an instance keeps no state between calls and any method can be called on
    /// its own in any order.
    /// </summary>
    public class clsDALReportMessageLink
    {
        //=== R
        public Boolean SelectRow(int vintPK, ref Datasets.Standard.dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // Starts as true and can only turn false: first from the connection-string lookup,
            // then when the table is still empty after loading the result of the single-row
            // select.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";

            try
            {
                //Database Connection
                clsConnection clsConnect = new clsConnection();
                // The lookup's Boolean becomes the starting result, so a false here is carried to
                // the return value unless an exception is thrown first.
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spSelect1ReportMessageLink";
                cmd.CommandText = strProcedure;

                // The procedure receives the key as @lngPK with SQL type Int, matching the int
                // argument, so any int value passes through unchanged.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // DataTable.Load adds the reader's rows to whatever the caller's table already
                // holds, merging rows that share a primary key, and consumes the reader before the
                // connection is closed.
                rdtReportMessageLink.Load((IDataReader)cmd.ExecuteReader());
                // Rows.Count covers rows that were in the table before Load. If a caller passes a
                // table that already holds 2 rows and the key matches nothing, the count is still
                // 2 and the method returns true.
                if (rdtReportMessageLink.Rows.Count == 0) {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException er)
            {
                // The false set here is never returned, because the exception is thrown again;
                // callers see failures only as exceptions.
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== R
        public Boolean SelectRows(ref Datasets.Standard.dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // Works like SelectRow but runs the select-all procedure with no parameters and
            // returns false when the table ends up empty.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spSelectAllReportMessageLink";
                cmd.CommandText = strProcedure;
                cmd.Connection = cnn;
                cnn.Open();

                // As in SelectRow, the rows are added to the caller's table, and the emptiness
                // check below counts any rows that were already there.
                rdtReportMessageLink.Load((IDataReader)cmd.ExecuteReader());
                if (rdtReportMessageLink.Rows.Count == 0) {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== D
        public Boolean DeleteRow(int vintPK)
        {
            // Removes the row with the given key. The result is false when the procedure reports
            // zero affected rows, which happens when no row has that key.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spDelete1ReportMessageLink";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // ExecuteNonQuery returns the affected-row count reported by the procedure, or -1
                // when the procedure reports no counts.
                intReturnCode = cmd.ExecuteNonQuery();
                // Only exactly 0 counts as failure. A -1 from a procedure that suppresses row
                // counts is read as success even if nothing was deleted.
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== D
        public Boolean DeleteRows()
        {
            // Deletes all rows through a procedure with no parameters, so an already empty table
            // gives a count of 0 and a false result.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spDeleteAllReportMessageLink";
                cmd.CommandText = strProcedure;
                cmd.Connection = cnn;
                cnn.Open();

                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== C
        public Boolean InsertRow(Datasets.Standard.dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted)
        {
            // Creates a row from the typed row's foreign keys and message and hands back the new
            // key through the ref argument. No row check follows, so the result is the
            // connection-string lookup's value unless an exception is thrown.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            clsDALReportMessageLinkParameter clsDALReportMessageLinkParameter = new clsDALReportMessageLinkParameter();

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spInsertReportMessageLink";
                cmd.CommandText = strProcedure;

                // With the Insert operation, SetParameter sends no @lngPK, so the key comes from
                // the database and not from the row.
                clsDALReportMessageLinkParameter.SetParameter(ref cmd, vdrReportMessageLink, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();

                // ExecuteScalar returns the first column of the first row that the procedure
                // produces. The unboxing cast needs that value to be a boxed int, so a null or
                // another numeric type throws InvalidCastException, which the general catch
                // rethrows.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== C
        public Boolean InsertRow(Datasets.Standard.dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same insert as the overload above, but it neither opens nor closes a connection, so
            // several calls can share one transaction that the caller commits or rolls back.
            Boolean blnReturn = true;
            string strProcedure = "";
            clsDALReportMessageLinkParameter clsDALReportMessageLinkParameter = new clsDALReportMessageLinkParameter();

            try
            {
                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spInsertReportMessageLink";
                cmd.CommandText = strProcedure;

                clsDALReportMessageLinkParameter.SetParameter(ref cmd, vdrReportMessageLink, clsEnum.enmSQLOperation.Insert);

                // The caller must pass an open connection and a transaction started on that same
                // connection. The command is bound to both, and the method never changes the ref
                // arguments themselves.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                // The new key is returned before any commit, so it is only final once the caller
                // commits the transaction.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== U
        public Boolean UpdateRow(Datasets.Standard.dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink)
        {
            // Writes the row's foreign keys and message over the row whose key is in the typed
            // row, on a new connection.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;
            clsDALReportMessageLinkParameter clsDALReportMessageLinkParameter = new clsDALReportMessageLinkParameter();

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spUpdateReportMessageLink";
                cmd.CommandText = strProcedure;
                // With the Update operation, SetParameter adds @lngPK from the row's key column
                // before the other parameters, which is what the update procedure matches on.
                clsDALReportMessageLinkParameter.SetParameter(ref cmd, vdrReportMessageLink, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();

                // A count of 0 means no row had that key, and the method returns false without
                // throwing.
                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== U
        public Boolean UpdateRow(Datasets.Standard.dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow: it runs on the caller's open connection and
            // transaction, leaves closing and committing to the caller, and returns false when
            // zero rows are affected.
            Boolean blnReturn = true;
            string strProcedure = "";
            int intReturnCode = 0;
            clsDALReportMessageLinkParameter clsDALReportMessageLinkParameter = new clsDALReportMessageLinkParameter();

            try
            {
                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spUpdateReportMessageLink";
                cmd.CommandText = strProcedure;

                clsDALReportMessageLinkParameter.SetParameter(ref cmd, vdrReportMessageLink, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                // The count reflects the update inside the uncommitted transaction, so a true
                // result can still be undone by the caller's rollback.
                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== R
        public Boolean SelectByFKCompany(int vintFK, ref Datasets.Standard.dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // Loads every link row whose company foreign key equals the argument, and returns
            // false when the table is empty after loading.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spSelectByFKForReportMessageLinkByCompany";
                cmd.CommandText = strProcedure;

                // The foreign key goes in as @lngFK, a name shared with the employee and user
                // variants, which differ only in the procedure they call.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                // Rows are added to the caller's table, so calling this for two companies with the
                // same table collects both sets, and the check below then counts them together.
                rdtReportMessageLink.Load((IDataReader)cmd.ExecuteReader());
                if (rdtReportMessageLink.Rows.Count == 0)                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== R
        public Boolean SelectByFKEmployee(int vintFK, ref Datasets.Standard.dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // Same as SelectByFKCompany, but filters on the employee foreign key through its own
            // procedure.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spSelectByFKForReportMessageLinkByEmployee";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                rdtReportMessageLink.Load((IDataReader)cmd.ExecuteReader());
                if (rdtReportMessageLink.Rows.Count == 0) {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== R
        public Boolean SelectByFKUser(int vintFK, ref Datasets.Standard.dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
        {
            // Same as SelectByFKCompany, but filters on the user foreign key through its own
            // procedure.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spSelectByFKForReportMessageLinkByUser";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                rdtReportMessageLink.Load((IDataReader)cmd.ExecuteReader());
                if (rdtReportMessageLink.Rows.Count == 0)                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== D
        public Boolean DeleteByFKCompany(int vintFK)
        {
            // Deletes every link row for one company and returns false when the procedure reports
            // zero rows, for example when the company has no links.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spDeleteByFKForReportMessageLinkByCompany";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                // For a company with 3 links the count is 3 and the result is true. A -1 from a
                // procedure that suppresses counts also reads as true.
                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== D
        public Boolean DeleteByFKEmployee(int vintFK)
        {
            // Same as DeleteByFKCompany, but removes the links for one employee.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spDeleteByFKForReportMessageLinkByEmployee";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }

        //=== D
        public Boolean DeleteByFKUser(int vintFK)
        {
            // Same as DeleteByFKCompany, but removes the links for one user.
            Boolean blnReturn = true;
            string strProcedure = "";
            string strConnect = "";
            int intReturnCode = 0;

            try
            {
                //Connect to the Database
                clsConnection clsConnect = new clsConnection();
                blnReturn = clsConnect.GetConnectionString(ref strConnect);

                SqlConnection cnn = new SqlConnection(strConnect);

                //Setup the Procedure
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strProcedure = "spDeleteByFKForReportMessageLinkByUser";
                cmd.CommandText = strProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                intReturnCode = cmd.ExecuteNonQuery();
                if (intReturnCode == 0)
                {
                    blnReturn = false;
                }
                cnn.Close();
            }
            catch (SqlException er)
            {
                blnReturn = false;
                throw er;
            }
            catch (Exception er)
            {
                blnReturn = false;
                throw er;
            }

            return blnReturn;
        }
    }
}
