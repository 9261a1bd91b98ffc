/*
 * Reads and writes temporary payslip deduction records on SQL Server through stored procedures,
 * one public method per procedure. Every method builds a SqlCommand of type StoredProcedure. Most
 * methods fetch a connection string from clsConnection, open their own SqlConnection, run the call
 * and close it. The two overloads that take a connection and a transaction run on the caller's
 * already open connection instead. Selects fill a typed DataTable supplied by the caller, updates
 * and deletes judge success by the rows-affected count, and inserts hand back the new key through
 * a ref argument. A false result means nothing was found or touched, while database errors reach
 * the caller as exceptions.
 */
#region NAMESPACES
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using System.Data;
#endregion

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so one instance can serve any number of calls; each call builds its own
    /// clsConnection, connection and command.
    /// </summary>
    public class clsDALTempPayslipDeductions
    {
        /// <summary>
        /// Loads the row whose key equals vintPK into the supplied table and returns true when the
        /// table then holds at least one row. DataTable.Load adds to any rows already present, so a
        /// table passed in non-empty gives true even when the key matched nothing; pass an empty
        /// table to get a meaningful flag.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                // The flag starts as the result of GetConnectionString, and the later checks can
                // only set it to false, so a false from the lookup is still what the method
                // returns even when the query itself succeeds.
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1TempPayslipDeductions";
                cmd.CommandText = strSQL;
                // The parameter name must match the procedure's declared parameter, and the key is
                // sent as a SQL int.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempPayslipDeductions.Load(cmd.ExecuteReader());
                // Example: a vintPK that matches no row leaves an empty table, so Rows.Count is 0
                // and the method returns false.
                if (rdtTempPayslipDeductions.Rows.Count == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                // SQL errors are passed on to the caller instead of being turned into a false
                // return, so callers must handle exceptions as well as check the flag.
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads every row the select-all procedure returns into the supplied table. It returns
        /// false when the table is still empty afterwards, for example when the database table has
        /// no rows and an empty table was passed in.
        /// </summary>
        public bool SelectRows(ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllTempPayslipDeductions";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempPayslipDeductions.Load(cmd.ExecuteReader());
                if (rdtTempPayslipDeductions.Rows.Count == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the record with key vintPK and takes success from the rows-affected count: a key
        /// with no match gives 0 and false, and a matching key gives 1 and true.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1TempPayslipDeductions";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns -1 when the procedure suppresses row counts, and -1 is
                // not treated as failure, so only an explicit count of 0 produces false.
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Clears the whole table through the delete-all procedure. Calling it when no rows exist
        /// returns false because zero rows were affected, so false here does not on its own signal
        /// an error.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllTempPayslipDeductions";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Inserts the row on a connection of its own and returns the new key through
        /// rintPKRowJustInserted. No count is checked, so the returned flag reflects only the
        /// connection-string lookup; failures show up as exceptions.
        /// </summary>
        public bool InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            clsDALTempPayslipDeductionsParameter dalPar = new clsDALTempPayslipDeductionsParameter(); //db params

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertTempPayslipDeductions";
                cmd.CommandText = strSQL;
                // The command is passed by reference with the Insert operation value, after its
                // type and procedure name are set and before the connection is attached.
                dalPar.SetParameter(ref cmd, vdrTempPayslipDeductions, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar yields the first column of the first row the procedure returns.
                // That value must be a boxed int: the direct cast throws when the result is null
                // or is another numeric type such as decimal.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Runs the same insert inside the caller's transaction. The connection must already be
        /// open and the transaction must belong to it. This overload neither opens, commits nor
        /// closes anything, so the caller decides on commit or rollback.
        /// </summary>
        public bool InsertRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            clsDALTempPayslipDeductionsParameter dalPar = new clsDALTempPayslipDeductionsParameter(); //db params

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertTempPayslipDeductions";
                cmd.CommandText = strSQL;
                dalPar.SetParameter(ref cmd, vdrTempPayslipDeductions, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // A command run on a connection that has a pending local transaction must carry
                // that transaction; otherwise ADO.NET throws InvalidOperationException.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            // With no connection-string lookup and no count check on this path, the result is true
            // whenever no exception was thrown.
            return blnSuccess;
        }

        /// <summary>
        /// Updates a record from the supplied row on its own connection and returns false when the
        /// procedure reports zero affected rows, so a caller can tell that nothing was changed.
        /// </summary>
        public bool UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected
            clsDALTempPayslipDeductionsParameter dalPar = new clsDALTempPayslipDeductionsParameter(); //db params

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateTempPayslipDeductions";
                cmd.CommandText = strSQL;
                // This uses the same parameter helper as InsertRow, but passes the Update
                // operation value.
                dalPar.SetParameter(ref cmd, vdrTempPayslipDeductions, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Transaction-bound update that applies the same rows-affected rule as the self-contained
        /// overload. The caller owns the open connection and the transaction and decides whether to
        /// commit or roll back when the result is false or an exception is thrown.
        /// </summary>
        public bool UpdateRow(dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            int intCount = 0; //handle # rows affected
            clsDALTempPayslipDeductionsParameter dalPar = new clsDALTempPayslipDeductionsParameter(); //db params

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateTempPayslipDeductions";
                cmd.CommandText = strSQL;
                dalPar.SetParameter(ref cmd, vdrTempPayslipDeductions, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads the rows that the ByUser foreign-key procedure returns for vintFK. As in
        /// SelectRow, the flag is false only when the supplied table is empty after loading.
        /// </summary>
        public bool SelectByFKUser(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForTempPayslipDeductionsByUser";
                cmd.CommandText = strSQL;
                // Foreign-key lookups send the key as @lngFK, not @lngPK, so the procedure must
                // declare a parameter with that name.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempPayslipDeductions.Load(cmd.ExecuteReader());
                if (rdtTempPayslipDeductions.Rows.Count == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Same pattern as SelectByFKUser, using the ByPay foreign-key procedure: it returns true
        /// when at least one row ends up in the table.
        /// </summary>
        public bool SelectByFKPay(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForTempPayslipDeductionsByPay";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempPayslipDeductions.Load(cmd.ExecuteReader());
                if (rdtTempPayslipDeductions.Rows.Count == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Same pattern, using the ByEmployee foreign-key procedure; an empty result leaves the
        /// table empty and returns false.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstTempPayslipDeductions.tblTempPayslipDeductionsDataTable rdtTempPayslipDeductions)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForTempPayslipDeductionsByEmployee";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtTempPayslipDeductions.Load(cmd.ExecuteReader());
                if (rdtTempPayslipDeductions.Rows.Count == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Removes every row the ByUser procedure matches for vintFK. Example: with three matching
        /// rows and row counts reported, intCount is 3 and the result is true; with no match it is
        /// false.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForTempPayslipDeductionsByUser";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Same bulk-delete rule using the ByPay procedure: a key that matches no rows gives false
        /// without throwing.
        /// </summary>
        public bool DeleteByFKPay(int vintFK)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForTempPayslipDeductionsByPay";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Same bulk-delete rule using the ByEmployee procedure; only a reported count of exactly 0
        /// yields false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForTempPayslipDeductionsByEmployee";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intCount = cmd.ExecuteNonQuery();
                if (intCount == 0) {
                    blnSuccess = false;
                }
                cnn.Close();
            } catch (SqlException sex) {
                blnSuccess = false;
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }
    }
}
