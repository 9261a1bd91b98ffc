/*
 * Runs the stored procedures behind the temporary batch input table: it selects by key, all rows
 * or one of three foreign keys, deletes the same ways, and inserts or updates from a typed row.
 * Most methods get a connection string from clsConnection, open a connection of their own and
 * close it after the command succeeds. The Insert and Update overloads that take a connection and
 * transaction leave opening, committing and closing to the caller. Select methods fill the
 * caller's typed table by ref, and inserts return the new key by ref. Every method returns a
 * Boolean and rethrows any exception it catches.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields; each call creates its own clsConnection, command and parameter builder, so an
    /// instance carries nothing from one call to the next.
    /// </summary>
    public class clsDALTempBatchInput
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtTempBatchInput. It returns true only when
        /// GetConnectionString returned true and the table holds at least one row afterwards.
        /// </summary>
        public Boolean SelectRow(int vintPK, ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();


            try
            {
                // The result starts from this call's return value; the steps below can only turn
                // it to false, never back to true.
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spSelect1TempBatchInput";
                cmd.CommandText = strSql;

                // With CommandType.StoredProcedure, SqlClient passes parameters to the procedure
                // by name, so @lngPK must match the procedure's own parameter name.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging by primary key where one is defined. The count below therefore includes
                // rows present before the call: a table passed in with 2 rows and a key with no
                // match still gives true.
                rdtTempBatchInput.Load(cmd.ExecuteReader());
                
                if (rdtTempBatchInput.Rows.Count == 0) 
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                // The caller gets the exception rather than a false return, so false only ever
                // reports an empty result or a false from GetConnectionString.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Loads every row that spSelectAllTempBatchInput returns, under the same true/false rule
        /// as SelectRow. An empty source table gives false without any error.
        /// </summary>
        public Boolean SelectRows(ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spSelectAllTempBatchInput";
                cmd.CommandText = strSql;

                cmd.Connection = cnn;
                cnn.Open();
                rdtTempBatchInput.Load(cmd.ExecuteReader());
                
                // Counts the whole table, not just the rows this call loaded, so a table that was
                // already filled never yields false here.
                if (rdtTempBatchInput.Rows.Count == 0) 
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes the row whose key is vintPK and returns false when the procedure reports 0
        /// affected rows, for example for a key that no longer exists.
        /// </summary>
        public Boolean DeleteRow(int vintPK)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            Int32 iintRows = 0;


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spDelete1TempBatchInput";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows affected, or -1 when the procedure
                // suppresses row counts. Only exactly 0 gives false, so -1 still reads as success.
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0) 
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Empties the table through spDeleteAllTempBatchInput. A table that is already empty
        /// affects 0 rows and so returns false even though nothing failed.
        /// </summary>
        public Boolean DeleteRows()
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            Int32 iintRows = 0;


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spDeleteAllTempBatchInput";
                cmd.CommandText = strSql;

                cmd.Connection = cnn;
                cnn.Open();
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0) 
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Inserts one row on a connection of its own and hands back the new key through
        /// rintPKRowJustInserted. The return value reflects only GetConnectionString, because no
        /// later step sets it to false without also rethrowing.
        /// </summary>
        public Boolean InsertRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsDALTempBatchInputParameter objParameter = new clsDALTempBatchInputParameter();
            clsConnection objClsConnection = new clsConnection();

            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spInsertTempBatchInput";
                cmd.CommandText = strSql;

                // SetParameter adds the row's values to cmd as named parameters and must run
                // before the command executes. The Insert value tells it which operation the
                // parameters are for.
                objParameter.SetParameter(ref cmd, vdrTempBatchInput, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns,
                // which must be a boxed int. With no row the result is null and the cast throws; a
                // bigint or decimal value also fails this unboxing cast.
                rintPKRowJustInserted =(int)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Runs the same insert on the caller's already open connection inside the caller's
        /// transaction, so several inserts and updates can commit or roll back together. This
        /// overload never opens, closes, commits or rolls back.
        /// </summary>
        public Boolean InsertRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            String strSql = "";
            clsDALTempBatchInputParameter objParameter = new clsDALTempBatchInputParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spInsertTempBatchInput";
                cmd.CommandText = strSql;

                objParameter.SetParameter(ref cmd, vdrTempBatchInput, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlClient rejects a command on a connection with a pending local transaction
                // unless the command carries that transaction, so rtrn must be the transaction
                // begun on rcnn.
                cmd.Transaction = rtrn;
                // rintPKRowJustInserted is written only after ExecuteScalar and the cast both
                // succeed; if either throws, the caller's variable keeps its previous value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Updates one row from vdrTempBatchInput on a connection of its own. It returns false when
        /// the procedure affects 0 rows, meaning nothing matched.
        /// </summary>
        public Boolean UpdateRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            clsDALTempBatchInputParameter objParameter = new clsDALTempBatchInputParameter();
            Int32 iintRows = 0;

            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spUpdateTempBatchInput";
                cmd.CommandText = strSql;

                objParameter.SetParameter(ref cmd, vdrTempBatchInput, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                // Works the same way as DeleteRow: only a count of exactly 0 gives false, while -1
                // from suppressed counts counts as success.
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0) 
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// The transactional form of UpdateRow uses rcnn and rtrn as given and neither opens nor
        /// closes them. A result of 0 affected rows returns false without rolling anything back,
        /// which leaves that choice to the caller.
        /// </summary>
        public Boolean UpdateRow(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            String strSql = "";
            clsDALTempBatchInputParameter objParameter = new clsDALTempBatchInputParameter();
            Int32 iintRows = 0;

            try
            {               
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spUpdateTempBatchInput";
                cmd.CommandText = strSql;

                objParameter.SetParameter(ref cmd, vdrTempBatchInput, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // This runs inside rtrn, so its effect becomes permanent only when the caller
                // commits.
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0)
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        
        public Boolean SelectByFKEmployee(int vintFK, ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spSelectByFKForTempBatchInputByEmployee";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                // Appends to the caller's table; clearing it first is left to the caller when only
                // this key's rows are wanted.
                rdtTempBatchInput.Load(cmd.ExecuteReader());

                if (rdtTempBatchInput.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Follows the same pattern as SelectByFKEmployee with the addition/deduction procedure;
        /// the three foreign-key selects differ only in the procedure they call.
        /// </summary>
        public Boolean SelectByFKAdditionDeduction(int vintFK, ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spSelectByFKForTempBatchInputByAdditionDeduction";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtTempBatchInput.Load(cmd.ExecuteReader());

                if (rdtTempBatchInput.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Follows the same pattern with the company procedure: true when the table holds at least
        /// one row after loading.
        /// </summary>
        public Boolean SelectByFKCompany(int vintFK, ref dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spSelectByFKForTempBatchInputByCompany";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();
                rdtTempBatchInput.Load(cmd.ExecuteReader());

                if (rdtTempBatchInput.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Deletes the rows matching vintFK through the employee procedure. The affected count
        /// covers every row removed, so 3 matches give true and none gives false.
        /// </summary>
        public Boolean DeleteByFKEmployee(int vintFK)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            Int32 iintRows = 0;


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spDeleteByFKForTempBatchInputByEmployee";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Performs the same foreign-key delete through the addition/deduction procedure; with no
        /// matching rows it returns false rather than throwing.
        /// </summary>
        public Boolean DeleteByFKAdditionDeduction(int vintFK)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            Int32 iintRows = 0;


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spDeleteByFKForTempBatchInputByAdditionDeduction";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
        /// <summary>
        /// Performs the same foreign-key delete through the company procedure, with the same
        /// 0-rows-means-false rule.
        /// </summary>
        public Boolean DeleteByFKCompany(int vintFK)
        {
            Boolean blnRtn = true;
            String strCnn = "";
            String strSql = "";
            clsConnection objClsConnection = new clsConnection();
            Int32 iintRows = 0;


            try
            {
                blnRtn = objClsConnection.GetConnectionString(ref strCnn);
                SqlConnection cnn = new SqlConnection(strCnn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSql = "spDeleteByFKForTempBatchInputByCompany";
                cmd.CommandText = strSql;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                iintRows = cmd.ExecuteNonQuery();
                if (iintRows == 0)
                {
                    blnRtn = false;
                }
                cnn.Close();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }
    }
}
