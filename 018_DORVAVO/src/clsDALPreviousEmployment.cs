/*
 * Reads and writes PreviousEmployment rows through stored procedures: it selects one or all rows,
 * selects or deletes by employee or tax-district key, deletes one or all rows, and inserts or
 * updates a single row. Most methods get a connection string from clsConnection, open their own
 * SqlConnection, run one command and close it. The Insert and Update overloads that take a
 * connection and transaction instead run on the caller's open connection inside the caller's
 * transaction. Row parameters for insert and update are added by
 * clsDALPreviousEmploymentParameter. Each method returns a bool and rethrows any exception.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALPreviousEmployment
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table; returns false when the table
        /// ends up empty or when GetConnectionString returned false, since nothing later sets the
        /// flag back to true.
        /// </summary>
        public bool SelectRow(int vintPK,ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool blnRowFound = true;// assume success
            string strStoredProcedure = "";
            string cnnString = "";
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                // A false here still lets the method go on and open a connection with whatever
                // string came back, and that false becomes the return value if no exception
                // follows.
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                // A new SqlConnection is created on each call and opened just before execution, so
                // this method does not depend on any connection the caller holds.
                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                // StoredProcedure makes CommandText a procedure name and binds parameters by name,
                // so the order of the Parameters.Add calls does not matter.
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelect1PreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // Load merges the reader's rows into whatever the table already holds, matching by
                // primary key if the table has one, so Rows.Count below also counts earlier rows;
                // pass an empty table if false must mean no match.
                rdtPreviousEmployment.Load(cmd.ExecuteReader());//execute command
                if (rdtPreviousEmployment.Rows.Count == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Loads every row returned by spSelectAllPreviousEmployment into the caller's table; an
        /// empty result, or a false from GetConnectionString, gives false.
        /// </summary>
        public bool SelectRows(ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool blnRowFound = true;// assume success
            string strStoredProcedure = "";
            string cnnString = "";
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelectAllPreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPreviousEmployment.Load(cmd.ExecuteReader());//execute command
                if (rdtPreviousEmployment.Rows.Count == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK and reports whether anything was removed: an
        /// affected-row count of 0 from ExecuteNonQuery gives false, e.g. for a key that no longer
        /// exists.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            int intRCount = 0;
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDelete1PreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // Only a count of exactly 0 clears the flag; any other value, including a negative
                // one, leaves it as GetConnectionString set it.
                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Removes all rows through spDeleteAllPreviousEmployment; returns false when 0 rows are
        /// affected, so deleting from an already empty table reports false, not an error.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            int intRCount = 0;
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDeleteAllPreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                cmd.Connection = cnn;
                cnn.Open();
                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Inserts one row on a connection it opens and closes itself and hands back the new key
        /// through rintPKRowJustInserted; the bool depends only on GetConnectionString and on
        /// whether an exception occurred, not on a row count.
        /// </summary>
        public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            clsDALPreviousEmploymentParameter clsDALPreviousEmploymentParameter = new clsDALPreviousEmploymentParameter();

            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spInsertPreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                // Parameters must be on cmd before ExecuteScalar runs; Insert is passed to tell
                // the helper which operation the command is for.
                clsDALPreviousEmploymentParameter.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row, and the unboxing cast
                // needs it to be a non-null Int32: a boxed 42 sets the key to 42, while null or a
                // decimal throws and is rethrown.
                rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();//execute command
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Same insert, but on the caller's connection and transaction: the caller must open rcnn
        /// and begin rtrn on it beforehand and must commit or roll back afterwards, because nothing
        /// here opens, closes, commits or rolls back.
        /// </summary>
        public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            clsDALPreviousEmploymentParameter clsDALPreviousEmploymentParameter = new clsDALPreviousEmploymentParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spInsertPreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                clsDALPreviousEmploymentParameter.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient will not execute a command on a connection that has a pending local
                // transaction unless Transaction is set to that transaction, so this line is what
                // lets the insert join the caller's unit of work.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();//execute command
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            // With no connection-string lookup and no row-count check, this overload returns true
            // whenever ExecuteScalar completes.
            return blnRowFound;
        }

        /// <summary>
        /// Writes one row back through spUpdatePreviousEmployment on a connection it opens itself;
        /// false means 0 rows were affected, e.g. the key was already deleted, or that
        /// GetConnectionString returned false.
        /// </summary>
        public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            int intRCount = 0;
            clsDALPreviousEmploymentParameter clsDALPreviousEmploymentParameter = new clsDALPreviousEmploymentParameter();

            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spUpdatePreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                // Update is passed as the operation, the mode in which the parameter classes above
                // add @lngPK to target an existing row.
                clsDALPreviousEmploymentParameter.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Transactional update that runs on the caller's open connection and transaction, leaving
        /// commit or rollback to the caller; false here only means 0 rows were affected.
        /// </summary>
        public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            int intRCount = 0;
            clsDALPreviousEmploymentParameter clsDALPreviousEmploymentParameter = new clsDALPreviousEmploymentParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spUpdatePreviousEmployment";
                cmd.CommandText = strStoredProcedure;

                clsDALPreviousEmploymentParameter.SetParameter(ref cmd, vdrPreviousEmployment, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                // As in the transactional insert, Transaction must be the connection's pending
                // transaction or execution fails.
                cmd.Transaction = rtrn;

                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        public bool SelectByFKEmployee(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelectByFKForPreviousEmploymentByEmployee";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPreviousEmployment.Load(cmd.ExecuteReader());//execute command
                if (rdtPreviousEmployment.Rows.Count == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Same as SelectByFKEmployee, but the procedure filters on the tax-district key; the
        /// empty-table precondition for a meaningful result applies here too.
        /// </summary>
        public bool SelectByFKTaxDistrict(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spSelectByFKForPreviousEmploymentByTaxDistrict";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPreviousEmployment.Load(cmd.ExecuteReader());//execute command
                if (rdtPreviousEmployment.Rows.Count == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Deletes every row for one employee key in a single call; the result is false only when
        /// nothing matched, e.g. 3 deleted rows give a count of 3 and true.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            int intRCount = 0;
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDeleteByFKForPreviousEmploymentByEmployee";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }

        /// <summary>
        /// Deletes every row for one tax-district key; as in the employee version, a count of 0 is
        /// the only case that turns the result false, apart from a false connection-string result.
        /// </summary>
        public bool DeleteByFKTaxDistrict(int vintFK)
        {
            bool blnRowFound = true; // assume success
            string strStoredProcedure = "";
            string cnnString = "";
            int intRCount = 0;
            try
            {
                //retrieve connection string
                clsConnection clsConnection = new clsConnection();
                blnRowFound = clsConnection.GetConnectionString(ref cnnString);

                SqlConnection cnn = new SqlConnection(cnnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedure = "spDeleteByFKForPreviousEmploymentByTaxDistrict";
                cmd.CommandText = strStoredProcedure;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                intRCount = cmd.ExecuteNonQuery();//execute command
                if (intRCount == 0)
                    blnRowFound = false;
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }
    }
}
