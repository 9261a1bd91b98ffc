using System;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for the next-invoice-number records. Every method calls a stored procedure and
    /// returns false when nothing was found or affected. Database and other exceptions are rethrown
    /// to the caller rather than turned into a false result.
    /// </summary>
    public class clsDALNextInvoiceNumber
    {
        public bool SelectRow(int vintPK, ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                // The result of fetching the connection string is kept as the starting return
                // value. The method therefore returns true only if this call succeeded and at
                // least one row was loaded.
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spSelect1NextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                // The procedure expects the key under the name @lngPK, typed as a SQL int.
                // Renaming the parameter here breaks the call.
                cmmCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //load the output from the command into the data table
                rdtNextInvoiceNumber.Load(cmmCommand.ExecuteReader());

                // DataTable.Load adds to whatever the caller's table already holds. If the table
                // arrives with rows in it, this count includes them, and the method can return
                // true even when the procedure found nothing.
                if (rdtNextInvoiceNumber.Rows.Count == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                // The failure flag is never returned from this path, because the exception leaves
                // the method first. Callers must handle SqlException as well as checking the bool.
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }

        /// <summary>
        /// Loads every record into the caller's table. An empty result gives false, which is not an
        /// error, so a caller cannot tell "no records" apart from a failed lookup by the return
        /// value alone.
        /// </summary>
        public bool SelectRows(ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spSelectAllNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //load the output from the command into the data table
                rdtNextInvoiceNumber.Load(cmmCommand.ExecuteReader());

                // As in SelectRow, rows already in the caller's table count toward this check.
                if (rdtNextInvoiceNumber.Rows.Count == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }
        /// <summary>
        /// Deletes one record by key. Returns false when no row matched, for example when the key
        /// was already deleted or never existed.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";
            int intNoOfRows = 0;

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spDelete1NextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                cmmCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //execute the command
                intNoOfRows = cmmCommand.ExecuteNonQuery();

                // ExecuteNonQuery reports the rows the procedure affected. If the procedure turns
                // off row counting, it returns -1 and this check passes even when nothing was
                // deleted.
                if (intNoOfRows == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;

                throw ex;
            }
            return bolSuccessful;
        }

        /// <summary>
        /// Removes every record through one procedure call. Calling this on an already empty table
        /// returns false.
        /// </summary>
        public bool DeleteRows()
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";
            int intNoOfRows = 0;

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spDeleteAllNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //execute the command
                intNoOfRows = cmmCommand.ExecuteNonQuery();

                if (intNoOfRows == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }

        /// <summary>
        /// Inserts one row on a connection of its own and passes the new key back through
        /// rintPKRowJustInserted. That value is set only when the insert succeeds; otherwise the
        /// caller's variable keeps its old value.
        /// </summary>
        public bool InsertRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";

            clsDALNextInvoiceNumberParameter clsDALP = new clsDALNextInvoiceNumberParameter();

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spInsertNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                // The parameter helper adds parameters to the command according to the operation,
                // so Insert and Update may supply different sets. The stored procedure's signature
                // must match what the helper adds for Insert.
                clsDALP.SetParameter(ref cmmCommand, vdrNextInvoiceNumber, clsEnum.enmSQLOperation.Insert);

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //execute the command
                rintPKRowJustInserted = (int)cmmCommand.ExecuteScalar();
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }
        /// <summary>
        /// Transactional overload. The caller owns rcnn and rtrn: the connection must already be
        /// open and the transaction must belong to it. This method neither opens, closes, commits
        /// nor rolls back, so committing or undoing the insert is left to the caller.
        /// </summary>
        public bool InsertRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";

            clsDALNextInvoiceNumberParameter clsDALP = new clsDALNextInvoiceNumberParameter();

            try
            {
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spInsertNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                clsDALP.SetParameter(ref cmmCommand, vdrNextInvoiceNumber, clsEnum.enmSQLOperation.Insert);

                //send the connection to the command
                cmmCommand.Connection = rcnn;
                //send the transaction to the command
                cmmCommand.Transaction = rtrn;
                //execute the command
                rintPKRowJustInserted = (int)cmmCommand.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }

        /// <summary>
        /// Updates one row on its own connection. Returns false when the procedure matched no row,
        /// for example when the key in the row no longer exists.
        /// </summary>
        public bool UpdateRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";
            int intNoOfRows = 0;

            clsDALNextInvoiceNumberParameter clsDALP = new clsDALNextInvoiceNumberParameter();
            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spUpdateNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                // The Update operation makes the helper take the key and values from the given
                // row. The row must therefore carry the key of an existing record.
                clsDALP.SetParameter(ref cmmCommand, vdrNextInvoiceNumber, clsEnum.enmSQLOperation.Update);

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //execute the command
                intNoOfRows = cmmCommand.ExecuteNonQuery();

                if (intNoOfRows == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }
        /// <summary>
        /// Transactional update. As with the transactional insert, the open connection and the
        /// transaction come from the caller, and the caller decides whether to commit.
        /// </summary>
        public bool UpdateRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            int intNoOfRows = 0;

            clsDALNextInvoiceNumberParameter clsDALP = new clsDALNextInvoiceNumberParameter();
            try
            {

                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spUpdateNextInvoiceNumber";
                cmmCommand.CommandText = strSQLCommand;

                clsDALP.SetParameter(ref cmmCommand, vdrNextInvoiceNumber, clsEnum.enmSQLOperation.Update);

                //send the connection to the command
                cmmCommand.Connection = rcnn;
                //send the transaction to the command
                cmmCommand.Transaction = rtrn;
                //execute the command
                intNoOfRows = cmmCommand.ExecuteNonQuery();

                // Zero affected rows yields false, but the caller's transaction stays open and
                // usable. The caller must decide whether to roll back.
                if (intNoOfRows == 0)
                {
                    bolSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;
        }

        /// <summary>
        /// Loads the records that belong to one company, matched by the foreign key. Returns false
        /// when that company has none or the caller's table is still empty after loading.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spSelectByFKForNextInvoiceNumberByCompany";
                cmmCommand.CommandText = strSQLCommand;

                // The by-company procedures take the key as @lngFK, not @lngPK.
                cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //load the output from the command into the data table
                rdtNextInvoiceNumber.Load(cmmCommand.ExecuteReader());

                if (rdtNextInvoiceNumber.Rows.Count == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;
                throw ex;
            }
            return bolSuccessful;

        }

        /// <summary>
        /// Deletes all records for one company. Returns false when that company had no records to
        /// delete.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            //method specific variable declaration(s)
            bool bolSuccessful = true;
            string strSQLCommand = "";
            string strConnectionString = "";
            int intNoOfRows = 0;

            try
            {
                //get the connection string
                clsConnection clsC = new clsConnection();
                bolSuccessful = clsC.GetConnectionString(ref strConnectionString);
                //instantiate the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);
                //instantiate the command
                SqlCommand cmmCommand = new SqlCommand();
                cmmCommand.CommandType = CommandType.StoredProcedure;
                //set the command text (stored procedure name or sql statement)
                strSQLCommand = "spDeleteByFKForNextInvoiceNumberByCompany";
                cmmCommand.CommandText = strSQLCommand;

                cmmCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                //send the connection to the command
                cmmCommand.Connection = cnn;
                //open the connection
                cnn.Open();
                //execute the command
                intNoOfRows = cmmCommand.ExecuteNonQuery();

                // A true result only says that at least one row went. It does not say how many.
                if (intNoOfRows == 0)
                {
                    bolSuccessful = false;
                }
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                bolSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                bolSuccessful = false;

                throw ex;
            }
            return bolSuccessful;
        }
    }
}
