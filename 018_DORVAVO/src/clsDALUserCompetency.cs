/*
 * Reads and writes user competency records on SQL Server through stored procedures, one public
 * method per procedure. Every method builds a stored-procedure SqlCommand. Most methods fetch a
 * connection string from clsConnection and run inside a using block that disposes their own
 * SqlConnection. The two overloads that take a connection and a transaction use the caller's open
 * connection and leave its lifetime to the caller. Selects fill a typed DataTable supplied by the
 * caller, updates and deletes judge success by rows affected, and inserts return the new key
 * through a ref argument, while SQL errors are rethrown rather than reported as false.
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
    /// Holds no fields; each call creates its own connection helper, connection and command, so
    /// instances carry nothing between calls.
    /// </summary>
    public class clsDALUserCompetency
    {
        /// <summary>
        /// Loads the competency row with key vintPK into the supplied table and returns true when
        /// the table then holds at least one row. Because Load adds to existing rows, pass an empty
        /// table so that the flag reflects this query alone.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String

            try {
                clsConnection cls = new clsConnection();
                // A false from the connection-string lookup is kept as the result, because later
                // steps only ever set the flag to false.
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1UserCompetency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                // The using block disposes the connection whenever control leaves it, including
                // when ExecuteReader or Load throws, so the connection is released on the error
                // path too; the Close inside runs only on success.
                using (cnn) {
                    cnn.Open();
                    rdtUserCompetency.Load(cmd.ExecuteReader());
                    // Example: a vintPK with no matching row adds nothing, Rows.Count stays 0 and
                    // the method returns false.
                    if (rdtUserCompetency.Rows.Count == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
                }
            } catch (SqlException sex) {
                blnSuccess = false;
                // SQL failures leave the method as exceptions, so a caller cannot rely on the
                // false return alone to detect database errors.
                throw sex;
            } catch (Exception ex) {
                blnSuccess = false;
                throw ex;
            } finally {

            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all competency rows. It returns false when the table is empty afterwards, which on
        /// an empty database table is a normal outcome rather than an error.
        /// </summary>
        public bool SelectRows(ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
                strSQL = "spSelectAllUserCompetency";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    rdtUserCompetency.Load(cmd.ExecuteReader());
                    if (rdtUserCompetency.Rows.Count == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Deletes the record with key vintPK; a key that matches nothing makes ExecuteNonQuery
        /// return 0 and the method return false.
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
                strSQL = "spDelete1UserCompetency";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    // When the procedure suppresses row counts, ExecuteNonQuery returns -1, which
                    // is not 0, so the method reports true.
                    intCount = cmd.ExecuteNonQuery();
                    if (intCount == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Deletes all competency records; if none exist, zero rows are affected and the result is
        /// false, even though nothing went wrong.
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
                strSQL = "spDeleteAllUserCompetency";
                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    intCount = cmd.ExecuteNonQuery();
                    if (intCount == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Inserts the row on its own connection and returns the new key through
        /// rintPKRowJustInserted. The flag is decided only by the connection-string lookup, since
        /// no count is checked.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            clsDALUserCompetencyParameter dalPar = new clsDALUserCompetencyParameter(); //db params

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertUserCompetency";
                cmd.CommandText = strSQL;
                // The command is handed over by reference with the Insert operation value once its
                // type and procedure name are set.
                dalPar.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    // The scalar result must be a boxed int: a null result or a decimal key makes
                    // the direct cast throw, and the using block still disposes the connection.
                    rintPKRowJustInserted = (int)(cmd.ExecuteScalar());
                    cnn.Close();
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
        /// Insert bound to the caller's transaction. rcnn must be open and rtrn must belong to it.
        /// Nothing is opened, committed or closed here, so the caller commits or rolls back, for
        /// example across several inserts that must succeed together.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            clsDALUserCompetencyParameter dalPar = new clsDALUserCompetencyParameter(); //db params

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertUserCompetency";
                cmd.CommandText = strSQL;
                dalPar.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // Commands on a connection with a pending local transaction must carry that
                // transaction; otherwise ADO.NET throws InvalidOperationException.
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

            // On this path the result is true whenever no exception occurred, because there is
            // neither a lookup nor a count to turn it false.
            return blnSuccess;
        }

        /// <summary>
        /// Updates a competency record from the row on its own connection and returns false when no
        /// row was affected, which tells the caller that nothing was changed.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            string strConnection = ""; //handle for Connection String
            int intCount = 0; //handle # rows affected
            clsDALUserCompetencyParameter dalPar = new clsDALUserCompetencyParameter(); //db params

            try {
                clsConnection cls = new clsConnection();
                blnSuccess = cls.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateUserCompetency";
                cmd.CommandText = strSQL;
                // This uses the same parameter helper as the inserts, but with the Update
                // operation value.
                dalPar.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    intCount = cmd.ExecuteNonQuery();
                    if (intCount == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Transaction-bound update with the same zero-rows rule. The caller keeps ownership of the
        /// connection and the transaction and can roll back when this returns false.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true; //catch return value
            string strSQL = ""; //handle for stored procedure
            int intCount = 0; //handle # rows affected
            clsDALUserCompetencyParameter dalPar = new clsDALUserCompetencyParameter(); //db params

            try {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdateUserCompetency";
                cmd.CommandText = strSQL;
                dalPar.SetParameter(ref cmd, vdrUserCompetency, clsEnum.enmSQLOperation.Update);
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
        /// Loads the rows that the ByUser foreign-key procedure returns for vintFK. The result is
        /// false only when the supplied table holds no rows afterwards.
        /// </summary>
        public bool SelectByFKUser(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
                strSQL = "spSelectByFKForUserCompetencyByUser";
                cmd.CommandText = strSQL;
                // Foreign-key procedures take the key as @lngFK, so that name must match the
                // procedure's parameter.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    rdtUserCompetency.Load(cmd.ExecuteReader());
                    if (rdtUserCompetency.Rows.Count == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Same pattern using the ByActivityType foreign-key procedure: it returns true when the
        /// table ends up with at least one row.
        /// </summary>
        public bool SelectByFKActivityType(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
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
                strSQL = "spSelectByFKForUserCompetencyByActivityType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    rdtUserCompetency.Load(cmd.ExecuteReader());
                    if (rdtUserCompetency.Rows.Count == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Deletes every row the ByUser procedure matches for vintFK. Example: two matches give
        /// intCount 2 and true, and no match gives 0 and false.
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
                strSQL = "spDeleteByFKForUserCompetencyByUser";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    intCount = cmd.ExecuteNonQuery();
                    if (intCount == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
        /// Same bulk-delete rule using the ByActivityType procedure; only a reported count of
        /// exactly 0 yields false.
        /// </summary>
        public bool DeleteByFKActivityType(int vintFK)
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
                strSQL = "spDeleteByFKForUserCompetencyByActivityType";
                cmd.CommandText = strSQL;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                using (cnn) {
                    cnn.Open();
                    intCount = cmd.ExecuteNonQuery();
                    if (intCount == 0) {
                        blnSuccess = false;
                    }
                    cnn.Close();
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
    }
}
