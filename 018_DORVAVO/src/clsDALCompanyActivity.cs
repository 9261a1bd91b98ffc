/*
 * Runs the CompanyActivity stored procedures that read, insert, update and delete rows, by primary
 * key, for all rows, or by one of two foreign keys. Most methods get a connection string from
 * clsConnection, open a fresh SqlConnection, run one command and close it. The two overloads that
 * take a connection and transaction instead run on the caller's open connection and leave opening,
 * committing and closing to the caller. Inserts and updates get their parameters from
 * clsDALCompanyActivityParameter.SetParameter. Select, update and delete methods return false when
 * no rows were read or affected, and every method rethrows exceptions.
 */
using System;
using System.Linq;
using System.Data.SqlClient;

namespace DORVAVO {
    /// <summary>
    /// database access layer for CompanyActivity
    /// </summary>
    /// 
    /// <className>
    /// clsDALCompanyActivity
    /// </className>
    /// 

    //  Select Stored Procedures

    public class clsDALCompanyActivity {
        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table via spSelect1CompanyActivity. The
        /// result is true only if GetConnectionString reported success and the table holds at least
        /// one row afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity) {
            bool endm = true;
            string strSQL = "";
            string strConn = "";

            try {
                clsConnection objconn = new clsConnection();
                // The flag from GetConnectionString is kept in endm, and later checks only ever
                // set it to false. So a false here makes the method return false even when rows
                // load.
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1CompanyActivity";
                cmd.CommandText = strSQL;
                // The key is sent as @lngPK, so spSelect1CompanyActivity must declare a parameter
                // of exactly that name.
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();

                // DataTable.Load merges the reader's rows with rows the table already holds, so
                // the count below includes rows passed in. For example, a table holding 2 rows and
                // a procedure returning 0 still counts 2 and gives true.
                rdtCompanyActivity.Load(cmd.ExecuteReader());

                if (rdtCompanyActivity.Rows.Count == 0) {
                    endm = false;
                }
                cnn.Close();

            } catch (SqlException exc) {
                // Both catch blocks rethrow, so callers see failures, including ones from Open or
                // from the stored procedure, only as exceptions.
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// Reads every CompanyActivity row through spSelectAllCompanyActivity, which takes no
        /// parameters. An empty result gives false, not an exception.
        /// </summary>
        public bool SelectRows(ref Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity) {
            bool endm = true;
            string strSQL = "";
            string strConn = "";

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectAllCompanyActivity";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();

                rdtCompanyActivity.Load(cmd.ExecuteReader());

                if (rdtCompanyActivity.Rows.Count == 0) {
                    endm = false;
                }
                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// delete one row
        /// and
        /// delete all rows
        /// </summary>
        /// 	
    //  Delete Stored Procedures
        public bool DeleteRow(int vintPK) {
            // Deletes the row keyed by vintPK with spDelete1CompanyActivity and reports whether
            // the procedure affected any row.
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            int rintRowsAffected = 0;

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDelete1CompanyActivity";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                cnn.Open();

                rintRowsAffected = cmd.ExecuteNonQuery();
                // ExecuteNonQuery returns the number of rows affected. A count of 0, for example
                // for a key that no longer exists, turns the result to false without an error.
                if (rintRowsAffected == 0) {
                    endm = false;
                }

                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// Deletes every row through spDeleteAllCompanyActivity. On a table that is already empty,
        /// ExecuteNonQuery returns 0 and the method returns false even though nothing failed.
        /// </summary>
        public bool DeleteRows() {
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            int rintRowsAffected = 0;

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteAllCompanyActivity";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;

                cnn.Open();

                rintRowsAffected = cmd.ExecuteNonQuery();
                if (rintRowsAffected == 0) {
                    endm = false;
                }

                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// inserts one row
        /// </summary>
        /// 
        /// <returns>
        /// int          : passed by ref, holds the key of the record created
        /// </returns>
        /// 	
    //  Insert Stored Procedures
        public bool InsertRow(Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted) {
            // Inserts one row through spInsertCompanyActivity on its own connection and hands back
            // the new key through rintPKRowJustInserted. No row count is checked, so unless an
            // exception occurs the result is just the flag from GetConnectionString.
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            clsDALCompanyActivityParameter clsparam = new clsDALCompanyActivityParameter();

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertCompanyActivity";
                cmd.CommandText = strSQL;
                clsparam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;

                cnn.Open();

                // ExecuteScalar returns the first column of the first row the procedure selects.
                // The unboxing cast needs that value to be a boxed int, so a null, DBNull or
                // decimal key throws, and the catch below rethrows it.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }
        //  Insert Stored Procedures
        public bool InsertRow(Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
            // Does the same insert as the overload above, but on the caller's connection and
            // transaction. The connection must already be open, and it is neither opened nor
            // closed here, so the insert commits or rolls back with the caller's transaction.
            bool endm = true;
            string strSQL = "";
            clsDALCompanyActivityParameter clsparam = new clsDALCompanyActivityParameter();

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertCompanyActivity";
                cmd.CommandText = strSQL;
                clsparam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // When the connection has a pending transaction, SqlClient requires the command's
                // Transaction to be that transaction. Leaving it unset makes execution throw
                // InvalidOperationException.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// updates one row
        /// </summary>
        /// 	
    //  Update Stored Procedures
        public bool UpdateRow(Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity) {
            // Updates one row through spUpdateCompanyActivity on its own connection. A false
            // result means GetConnectionString failed or the procedure reported zero affected
            // rows.
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALCompanyActivityParameter clsparam = new clsDALCompanyActivityParameter();

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyActivity";
                cmd.CommandText = strSQL;
                clsparam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;

                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0) {
                    endm = false;
                }
                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }
        /// <summary>
        /// Runs the update on the caller's open connection inside rtrn and returns false when no
        /// row is affected. Commit or rollback of the whole transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool endm = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALCompanyActivityParameter clsparam = new clsDALCompanyActivityParameter();

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdateCompanyActivity";
                cmd.CommandText = strSQL;
                clsparam.SetParameter(ref cmd, vdrCompanyActivity, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0) {
                    endm = false;
                }

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// Selects records from a foreign key
        /// </summary>
        /// 
    //  Custom Stored Procedures
        //  Custom Stored Procedures
        public bool SelectByFKCompany(int vintFK, ref Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity) {
            // Loads the rows spSelectByFKForCompanyActivityByCompany selects for vintFK, sent as
            // @lngFK. The result is false when the table ends up empty, and Load merges with
            // existing rows as in SelectRow.
            bool endm = true;
            string strSQL = "";
            string strConn = "";

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyActivityByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();

                rdtCompanyActivity.Load(cmd.ExecuteReader());

                if (rdtCompanyActivity.Rows.Count == 0) {
                    endm = false;
                }
                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// Selects records from a foreign key
        /// </summary>
        /// 
    //  Custom Stored Procedures
        //  Custom Stored Procedures
        public bool SelectByFKActivity(int vintFK, ref Datasets.Standard.dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity) {
            // Works like SelectByFKCompany but through spSelectByFKForCompanyActivityByActivity.
            // The two differ only in the procedure name, and both send the key as @lngFK.
            bool endm = true;
            string strSQL = "";
            string strConn = "";

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectByFKForCompanyActivityByActivity";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();

                rdtCompanyActivity.Load(cmd.ExecuteReader());

                if (rdtCompanyActivity.Rows.Count == 0) {
                    endm = false;
                }
                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// delete records from a foreign key
        /// </summary>

        //  Custom Delete Stored Procedures
        //  Custom Delete Stored Procedures
        public bool DeleteByFKCompany(int vintFK) {
            // Deletes through spDeleteByFKForCompanyActivityByCompany with vintFK as @lngFK. A key
            // matching no rows yields false, not an error.
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            int rintRowsAffected= 0;

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyActivityByCompany";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();

                rintRowsAffected = cmd.ExecuteNonQuery();
                if (rintRowsAffected == 0) {
                    endm = false;
                }

                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

        /// <summary>
        /// delete records from a foreign key
        /// </summary>

        //  Custom Delete Stored Procedures
        //  Custom Delete Stored Procedures
        public bool DeleteByFKActivity(int vintFK) {
            // Works like DeleteByFKCompany but uses spDeleteByFKForCompanyActivityByActivity, with
            // the same rule that zero affected rows means false.
            bool endm = true;
            string strSQL = "";
            string strConn = "";
            int rintRowsAffected = 0;

            try {
                clsConnection objconn = new clsConnection();
                endm = objconn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForCompanyActivityByActivity";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();

                rintRowsAffected = cmd.ExecuteNonQuery();
                if (rintRowsAffected == 0) {
                    endm = false;
                }

                cnn.Close();

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

    }          //  Class

}
