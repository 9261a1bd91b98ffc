/*
 * Runs SQL Server stored procedures that read, insert, update and delete rows of the typed
 * tblEmployeeASPP data table, with one public method per procedure. Most methods get a connection
 * string from clsConnection, open a new SqlConnection in a using block, run one command and close
 * it. The overloads that take a connection and a transaction run on the caller's connection
 * instead. Reads load into a typed table passed by ref, and inserts return the new key through a
 * ref int. Every method returns a bool that becomes false when a read leaves the table empty or a
 * write affects no rows, and it rethrows every exception, so a false return never stands for an
 * error.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields or shared state: each method builds its own command and, unless given one, its
    /// own connection, so calls can be made in any order on any instance.
    /// </summary>
    public class clsDALEmployeeASPP
    {
        public bool SelectRow(int vintPK,
                          ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            // In the methods that call GetConnectionString, this starting value is always replaced
            // before it can be returned, because a throw from that call leaves through the catch
            // blocks.
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";

            try
            {
                clsConnection objDALConnect = new clsConnection();
                // The returned bool becomes the method's result unless a later check sets it to
                // false, and the connection string comes back through the ref argument. Nothing
                // here stops on a false return, so the connection is still attempted.
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESSelect = new SqlCommand();
                    objESSelect.CommandType = CommandType.StoredProcedure;
                    // With CommandType.StoredProcedure, CommandText holds only the procedure name,
                    // and arguments are passed as named parameters rather than placed in the text.
                    strESCommandText = "spSelect1EmployeeASPP";
                    objESSelect.CommandText = strESCommandText;
                    // If the procedure declares no parameter with this name, SQL Server rejects
                    // the call and the SqlException reaches the first catch block.
                    objESSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    objESSelect.Connection = objESConnect;
                    // The connection must be open before ExecuteReader runs, because SqlCommand
                    // does not open a closed connection itself.
                    objESConnect.Open();

                    // DataTable.Load adds to any rows already in the table, merging by primary key
                    // when the table has one. Pass an empty table to get only this query's rows.
                    rdtEmployeeASPP.Load(objESSelect.ExecuteReader());

                    Int32 ESRowCount;
                    ESRowCount = rdtEmployeeASPP.Rows.Count;
                    // The count covers the whole table, not just this query. Example: a table that
                    // held 2 rows before the call and receives none still counts 2, so the method
                    // does not return false.
                    if (ESRowCount == 0)
                    {
                        blnFatalError = false;
                    }
                    // The using block disposes the connection on every path, including when
                    // the catch blocks rethrow.
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                // Both catch blocks set the flag and then rethrow, so this value is never
                // returned; callers receive the exception instead of false.
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Catches everything that is not a SqlException, such as a malformed connection
                // string rejected by the SqlConnection constructor, and rethrows it in the same
                // way.
                blnFatalError = false;
                throw ex;
            }

            // Reached only without an exception. It is false when the table ended up empty, and
            // otherwise holds the connection-string result.
            return blnFatalError;
        }
        /// <summary>
        /// Same flow as SelectRow, but runs spSelectAllEmployeeASPP with no parameters, so the
        /// table receives every row the procedure returns.
        /// </summary>
        public bool SelectRows(ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESSelect = new SqlCommand();
                    objESSelect.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spSelectAllEmployeeASPP";
                    objESSelect.CommandText = strESCommandText;
                    objESSelect.Connection = objESConnect;
                    objESConnect.Open();

                    rdtEmployeeASPP.Load(objESSelect.ExecuteReader());
                    Int32 ESRowCount;
                    ESRowCount = rdtEmployeeASPP.Rows.Count;
                    // False here means the procedure returned nothing and the table was also empty
                    // beforehand, for example when the source table has no rows.
                    if (ESRowCount == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Runs spDelete1EmployeeASPP for one key and returns false when the delete affected no
        /// rows, as happens when no row has that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            int intProcessNumber = 0;

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESDelete = new SqlCommand();
                    objESDelete.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spDelete1EmployeeASPP";
                    objESDelete.CommandText = strESCommandText;
                    objESDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    objESDelete.Connection = objESConnect;
                    objESConnect.Open();

                    // ExecuteNonQuery returns the number of rows SQL Server reports as affected.
                    // If the procedure turns row counts off, it returns -1, which is not 0, so the
                    // flag is left unchanged. Example: deleting a key with no matching row gives 0
                    // and a false result.
                    intProcessNumber = objESDelete.ExecuteNonQuery();
                    if (intProcessNumber == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Runs spDeleteAllEmployeeASPP with no parameters and returns false when no rows were
        /// affected, including when there was nothing to delete.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            int intProcessNumber = 0;

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESDelete = new SqlCommand();
                    objESDelete.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spDeleteAllEmployeeASPP";
                    objESDelete.CommandText = strESCommandText;
                    objESDelete.Connection = objESConnect;
                    objESConnect.Open();

                    // The count includes every row the procedure reports, so a procedure that
                    // deletes across several statements returns their total as SQL Server reports
                    // it.
                    intProcessNumber = objESDelete.ExecuteNonQuery();
                    if (intProcessNumber == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Inserts one row on its own connection and hands back, through rintPKRowJustInserted, the
        /// value the procedure returns. There is no row-count check, so a successful call returns
        /// only the connection-string result.
        /// </summary>
        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP,
                          ref int rintPKRowJustInserted)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            // The parameter helper is created before the try, so a failure while constructing it
            // is not routed through the catch blocks.
            clsDALEmployeeASPPParameter objESdrParam = new clsDALEmployeeASPPParameter();

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESInsert = new SqlCommand();
                    objESInsert.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spInsertEmployeeASPP";
                    objESInsert.CommandText = strESCommandText;
                    // SetParameter receives the command by ref, the row and the Insert operation.
                    // It is the only place parameters are attached to this command, so it must run
                    // before ExecuteScalar.
                    objESdrParam.SetParameter(ref objESInsert, vdrEmployeeASPP, clsEnum.enmSQLOperation.Insert);
                    objESInsert.Connection = objESConnect;
                    objESConnect.Open();

                    // ExecuteScalar returns the first column of the first row, and the unboxing
                    // cast requires that value to be exactly an Int32. A missing result, DBNull or
                    // a decimal throws and goes to the catch blocks. Example: a returned int 57
                    // sets rintPKRowJustInserted to 57.
                    rintPKRowJustInserted = (int)objESInsert.ExecuteScalar();
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Runs the same insert on the caller's connection and transaction, which the caller must
        /// already have opened and begun. Committing, rolling back and closing are left to the
        /// caller. It never calls GetConnectionString, so a call that does not throw always returns
        /// true.
        /// </summary>
        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP,
                              ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            clsDALEmployeeASPPParameter objESdrParam = new clsDALEmployeeASPPParameter();

            try
            {
                SqlCommand objESInsert = new SqlCommand();
                objESInsert.CommandType = CommandType.StoredProcedure;
                strESCommandText = "spInsertEmployeeASPP";
                objESInsert.CommandText = strESCommandText;
                objESdrParam.SetParameter(ref objESInsert, vdrEmployeeASPP, clsEnum.enmSQLOperation.Insert);
                // The ref parameters are only read here and never reassigned, so the caller's
                // connection and transaction objects are unchanged when the call returns.
                objESInsert.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is that transaction. This
                // assignment is therefore required for the insert to run inside it.
                objESInsert.Transaction = rtrn;
                rintPKRowJustInserted = (int)objESInsert.ExecuteScalar();
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }


        /// <summary>
        /// Updates one row on its own connection through spUpdateEmployeeASPP, with parameters set
        /// by SetParameter for the Update operation. Returns false when the procedure reports no
        /// affected rows, such as when no row matches the row's key.
        /// </summary>
        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            int intProcessNumber = 0;
            clsDALEmployeeASPPParameter objESdrParam = new clsDALEmployeeASPPParameter();

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESUpdate = new SqlCommand();
                    objESUpdate.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spUpdateEmployeeASPP";
                    objESUpdate.CommandText = strESCommandText;
                    // The Update operation is passed here so the same helper that builds insert
                    // parameters can build the ones this procedure needs.
                    objESdrParam.SetParameter(ref objESUpdate, vdrEmployeeASPP, clsEnum.enmSQLOperation.Update);
                    objESUpdate.Connection = objESConnect;
                    objESConnect.Open();

                    intProcessNumber = objESUpdate.ExecuteNonQuery();
                    if (intProcessNumber == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Runs the same update as the overload above, but on the caller's open connection and
        /// transaction, and closes neither. Without a connection-string call, a call that does not
        /// throw returns true unless the update affected 0 rows.
        /// </summary>
        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            int intProcessNumber = 0;
            clsDALEmployeeASPPParameter objESdrParam = new clsDALEmployeeASPPParameter();

            try
            {
                SqlCommand objESUpdate = new SqlCommand();
                objESUpdate.CommandType = CommandType.StoredProcedure;
                strESCommandText = "spUpdateEmployeeASPP";
                objESUpdate.CommandText = strESCommandText;
                objESdrParam.SetParameter(ref objESUpdate, vdrEmployeeASPP, clsEnum.enmSQLOperation.Update);
                objESUpdate.Connection = rcnn;
                objESUpdate.Transaction = rtrn;
                // A 0 from this update does not roll back the caller's transaction; the false
                // return is the only signal, and the caller decides whether to commit.
                intProcessNumber = objESUpdate.ExecuteNonQuery();
                if (intProcessNumber == 0)
                {
                    blnFatalError = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }


        public bool SelectByFKEmployee(int vintFK,
                          ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESSelect = new SqlCommand();
                    objESSelect.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spSelectByFKForEmployeeASPPByEmployee";
                    objESSelect.CommandText = strESCommandText;
                    // This family of procedures takes @lngFK, while the single-row procedures take
                    // @lngPK, so the name must match the procedure being called.
                    objESSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objESSelect.Connection = objESConnect;
                    objESConnect.Open();

                    rdtEmployeeASPP.Load(objESSelect.ExecuteReader());
                    Int32 ESRowCount;
                    ESRowCount = rdtEmployeeASPP.Rows.Count;
                    if (ESRowCount == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        public bool SelectByFKRTILog(int vintFK,
                          ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESSelect = new SqlCommand();
                    objESSelect.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spSelectByFKForEmployeeASPPByRTILog";
                    objESSelect.CommandText = strESCommandText;
                    objESSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objESSelect.Connection = objESConnect;
                    objESConnect.Open();

                    rdtEmployeeASPP.Load(objESSelect.ExecuteReader());
                    Int32 ESRowCount;
                    ESRowCount = rdtEmployeeASPP.Rows.Count;
                    if (ESRowCount == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Deletes through spDeleteByFKForEmployeeASPPByEmployee for vintFK. It returns false when
        /// the procedure reports 0 affected rows, as when no row has that key, but not when it
        /// reports -1.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            int intProcessNumber = 0;

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESDelete = new SqlCommand();
                    objESDelete.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spDeleteByFKForEmployeeASPPByEmployee";
                    objESDelete.CommandText = strESCommandText;
                    objESDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objESDelete.Connection = objESConnect;
                    objESConnect.Open();

                    intProcessNumber = objESDelete.ExecuteNonQuery();
                    if (intProcessNumber == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            return blnFatalError;
        }
        /// <summary>
        /// Deletes through spDeleteByFKForEmployeeASPPByRTILog for vintFK, with the same result
        /// rules as DeleteByFKEmployee. It runs on its own connection, so it cannot join a caller's
        /// transaction.
        /// </summary>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnFatalError = true;
            string strESCommandText = "";
            string strConn = "";
            int intProcessNumber = 0;

            try
            {
                clsConnection objDALConnect = new clsConnection();
                blnFatalError = objDALConnect.GetConnectionString(ref strConn);
                using (SqlConnection objESConnect = new SqlConnection(strConn))
                {
                    SqlCommand objESDelete = new SqlCommand();
                    objESDelete.CommandType = CommandType.StoredProcedure;
                    strESCommandText = "spDeleteByFKForEmployeeASPPByRTILog";
                    objESDelete.CommandText = strESCommandText;
                    objESDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                    objESDelete.Connection = objESConnect;
                    objESConnect.Open();

                    intProcessNumber = objESDelete.ExecuteNonQuery();
                    if (intProcessNumber == 0)
                    {
                        blnFatalError = false;
                    }
                    objESConnect.Close();
                }
            }
            catch (SqlException SQLex)
            {
                blnFatalError = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFatalError = false;
                throw ex;
            }

            // Reached only without an exception, with the flag false exactly when the procedure
            // reported 0 affected rows.
            return blnFatalError;
        }

    }
}
