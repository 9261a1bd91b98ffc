/*
 * Data access for PayTaxCredit rows: each public method builds one SqlCommand that runs a named
 * stored procedure and reports the outcome as a bool. Most methods open their own connection from
 * the string clsConnection.GetConnectionString supplies, run the procedure, and close the
 * connection. The InsertRow and UpdateRow overloads that take a connection and transaction instead
 * run on the caller's open connection, so several writes can share one transaction. Select methods
 * load results into a caller-supplied typed DataTable and return false when it ends up empty;
 * delete and update methods return false when no rows were affected. Exceptions are rethrown
 * rather than turned into a false return.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields: every method creates its own clsConnection, its own command and, in the
    /// non-transactional methods, its own connection, so an instance carries nothing between calls.
    /// </summary>
    public class clsDALPayTaxCredit 
    {
        /// <summary>
        /// Fetches the row keyed by vintPK through spSelect1PayTaxCredit into rdtPayTaxCredit.
        /// Returns false when the table holds no rows afterwards; otherwise it returns whatever
        /// GetConnectionString reported, because nothing sets the flag back to true.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection conn = new clsConnection();
                // The connection string arrives through the ref argument, and the bool this call
                // returns becomes the method's starting return value.
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1PayTaxCredit";

                cmd.CommandText = strSQL;
                // Sent by name as @lngPK with type Int, so the key travels as a typed parameter
                // and not as part of the command text.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                // DataTable.Load reads every row, closes the reader and merges the rows into
                // whatever the table already holds, so the count below includes earlier rows too;
                // pass an empty table when a zero count must mean no match.
                rdtPayTaxCredit.Load(cmd.ExecuteReader());
                // Example: key 42 with no matching row leaves an empty table, Rows.Count is 0, and
                // the method returns false without throwing.
                if (rdtPayTaxCredit.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try

            catch (SqlException ed)
            {
                // This false never reaches the caller because the exception propagates; callers
                // see database or connection errors only as exceptions.
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }

            return blnSuccessful;

        } //bool SelectRow(Int32 vintPK, ref ;

        /// <summary>
        /// Loads the rows spSelectAllPayTaxCredit returns, with no parameters; the same empty-table
        /// rule as SelectRow decides the result.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectAllPayTaxCredit";

                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();
                rdtPayTaxCredit.Load(cmd.ExecuteReader());
                if (rdtPayTaxCredit.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try

            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool SelectRows(ref Datasets.dst;

        /// <summary>
        /// Runs spDelete1PayTaxCredit for key vintPK and reports whether any row was affected.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRowsAffected = 0;


            try
            {
                clsConnection conn= new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();


                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDelete1PayTaxCredit";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure changed, or -1 when the
                // procedure suppresses row counts; -1 is not 0, so it counts as success.
                intRowsAffected = cmd.ExecuteNonQuery();
                // Example: deleting key 7 when no such row exists yields 0 and a false return, not
                // an exception.
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();     
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool DeleteRow(Int32 vintPK)

        /// <summary>
        /// Calls spDeleteAllPayTaxCredit with no parameters and returns false when it reports zero
        /// rows affected.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRowsAffected = 0;


            try
            {
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();


                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteAllPayTaxCredit";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool DeleteRows()

        /// <summary>
        /// Inserts vdrPayTaxCredit on a connection of its own and writes the new key into
        /// rintPKRowJustInserted. Because no row count is checked, it returns true unless
        /// GetConnectionString returned false; a failed insert surfaces only as an exception.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
                              ref int rintPKRowJustInserted)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";

            clsDALPayTaxCreditParameter objPayTaxCreditParameter =
                   new clsDALPayTaxCreditParameter();

            try
            {
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertPayTaxCredit";

                cmd.CommandText = strSQL;

                // The only parameters the command receives come from SetParameter, which is given
                // the command by ref, the row, and the Insert operation.
                objPayTaxCreditParameter.SetParameter(ref cmd, vdrPayTaxCredit, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();
                // ExecuteScalar yields the first column of the first row, and that value must be a
                // boxed int. A null (no row returned) or a value of another numeric type makes the
                // cast throw, leaving rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool InsertRow(Datasets.dst.tblRow vdrRow, ref Int32 rintPKRowJustInserted)

        /// <summary>
        /// Same insert as the overload above, but on the caller's connection and transaction. rcnn
        /// must already be open and rtrn must belong to it; this method never opens, closes,
        /// commits or rolls back, so the caller decides whether the insert persists.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
                              ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            string strSQL = "";

            clsDALPayTaxCreditParameter objPayTaxCreditParameter =
                   new clsDALPayTaxCreditParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertPayTaxCredit";

                cmd.CommandText = strSQL;

                objPayTaxCreditParameter.SetParameter(ref cmd, vdrPayTaxCredit, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient requires the command's Transaction to be set when its connection has a
                // pending local transaction; leaving it unset makes ExecuteScalar throw.
                cmd.Transaction = rtrn;

                // The same int requirement as the other overload applies. On failure the exception
                // propagates and the open transaction is left for the caller to roll back.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool InsertRow(Datasets.dst.tblRow vdrRow, ref Int32 rintPKRowJustInserted, ref < connection>, ref < transaction>)

        /// <summary>
        /// Saves vdrPayTaxCredit through spUpdatePayTaxCredit on its own connection and returns
        /// false when the procedure reports zero rows affected.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRowsAffected = 0;

            clsDALPayTaxCreditParameter objPayTaxCreditParameter =
                   new clsDALPayTaxCreditParameter();

            try
            {
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePayTaxCredit";

                cmd.CommandText = strSQL;

                // Uses the same parameter builder as InsertRow, called here with the Update
                // operation.
                objPayTaxCreditParameter.SetParameter(ref cmd, vdrPayTaxCredit, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }

                cnn.Close();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool UpdateRow(Datasets.dst.tblRow vdrRow)

        /// <summary>
        /// Transactional update: runs on the caller's open rcnn inside rtrn and leaves opening,
        /// closing, commit and rollback to the caller. A zero row count returns false but does not
        /// roll the transaction back.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            int intRowsAffected = 0;

            clsDALPayTaxCreditParameter objPayTaxCreditParameter =
                   new clsDALPayTaxCreditParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePayTaxCredit";

                cmd.CommandText = strSQL;

                objPayTaxCreditParameter.SetParameter(ref cmd, vdrPayTaxCredit, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool UpdateRow(Datasets.dst.tblRow vdrRow, ref < connection>, ref < transaction>)

        public bool SelectByFKPay(int vintFK, ref Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";


            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForPayTaxCreditByPay";

                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                rdtPayTaxCredit.Load(cmd.ExecuteReader());
                // Here false only means no rows, which a caller may treat as an ordinary outcome;
                // errors arrive as exceptions instead.
                if (rdtPayTaxCredit.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try

            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }

            return blnSuccessful;
        } //bool SelectByFKPay(Int32 vintFK, ref ;

        public bool SelectByFKTaxCredit(int vintFK, ref Datasets.Standard.dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";


            try
            {
                //create search parameters
                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForPayTaxCreditByTaxCredit";

                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                rdtPayTaxCredit.Load(cmd.ExecuteReader());
                if (rdtPayTaxCredit.Rows.Count == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try

            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }

            return blnSuccessful;
        } //bool SelectByFKTaxCredit(Int32 vintFK, ref Datasets.dst.tblDataTable rdtPayTaxCredit)

        public bool DeleteByFKPay(int vintFK)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRowsAffected = 0;


            try
            {

                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();


                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForPayTaxCreditByPay";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // Example: if the procedure reports 3 rows for FK 12, the method returns true; if
                // it reports 0, the method returns false.
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool DeleteByFKPay(Int32 vintFK);     

        /// <summary>
        /// Counterpart of DeleteByFKPay that uses spDeleteByFKForPayTaxCreditByTaxCredit, with the
        /// same zero-rows-means-false rule.
        /// </summary>
        public bool DeleteByFKTaxCredit(int vintFK)
        {
            bool blnSuccessful = true;
            string strSQL = "";
            string strConnection = "";
            int intRowsAffected = 0;


            try
            {

                clsConnection conn = new clsConnection();
                blnSuccessful = conn.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();


                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForPayTaxCreditByTaxCredit";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessful = false;
                }
                cnn.Close();
            } //try
            catch (SqlException ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            catch (Exception ed)
            {
                blnSuccessful = false;
                throw ed;
            }
            return blnSuccessful;
        } //bool DeleteByFKTaxCredit(Int32 vintFK)

        
    } //public class clsDALPayTaxCredit 
} //namespace DORVAVO
