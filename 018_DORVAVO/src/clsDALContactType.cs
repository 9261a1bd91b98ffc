 /*
  * Reads and writes contact type rows by calling one fixed stored procedure per operation. Each
  * method fills a caller-supplied typed data table or reports how many rows were affected. Methods
  * without a connection argument ask clsConnection for a connection string, open their own
  * SqlConnection, run one command and close it. The two overloads that take a connection and
  * transaction run on the caller's open connection instead. Insert and update pass the row to
  * clsDALContactTypeParameter.SetParameter to build the parameters, while selects and deletes add
  * their int key parameters directly, and any exception is rethrown to the caller.
  */
 using System;
using System.Data.SqlClient; // NEEDED FOR @CONN - ETC
using System.Data; // NEEDED FOR SQLDBTYPE
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so every call is independent and builds its own command from scratch.
    /// </summary>
    public class clsDALContactType
    {
        //-----------------------------------------------------------
        public Boolean SelectRow( int vintPK, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                // blnSelected takes GetConnectionString's return here and is later forced false if
                // nothing loads, so true needs both a connection lookup that returned true and at
                // least one row in the table.
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // strErrMsg holds the stored procedure name, which becomes the command text.
                strErrMsg = "spSelect1ContactType";
                cmd.CommandText = strErrMsg;
                // The key is sent as @lngPK typed Int; with CommandType.StoredProcedure, SqlClient
                // matches parameters to the procedure's declarations by name.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                // The connection is opened only after the command is fully built, and
                // ExecuteReader needs it open.
                cnn.Open();
                // DataTable.Load reads every row from the reader and closes the reader; rows are
                // added to, or merged by primary key with, any rows the caller's table already
                // held.
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                // Rows.Count counts the whole table, so the not-found signal works only when the
                // caller passes an empty table; rows left from an earlier call keep the result
                // true.
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                // Database and other errors reach the caller only as exceptions, so a false return
                // means just an empty result or a false connection lookup.
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean SelectRows(ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same flow as SelectRow, but the procedure takes no parameters and its whole
                // result is loaded into the caller's table.
                strErrMsg = "spSelectAllContactType";
                cmd.CommandText = strErrMsg;
                cmd.Connection = cnn;
                cnn.Open();
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                // Example: if the procedure returns no rows into a table that started empty,
                // Rows.Count is 0 and the method returns false.
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean DeleteRow(int vintPK)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            // Receives ExecuteNonQuery's count of rows changed by the procedure.
            Int32 intRowsAffected = 0;
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spDelete1ContactType";
                cmd.CommandText = strErrMsg;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows affected, or -1 when the procedure
                // turns row counting off; only an exact 0 makes the result false.
                intRowsAffected = cmd.ExecuteNonQuery();
                // Example: deleting a key with no matching row returns 0 affected rows, and the
                // method returns false without throwing.
                if (intRowsAffected == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }

            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean DeleteRows()
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            Int32 intRowsAffected = 0;
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // No parameters are added; the procedure name alone decides which rows are
                // removed.
                strErrMsg = "spDeleteAllContactType";
                cmd.CommandText = strErrMsg;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // When there is nothing to delete, 0 rows are affected and the method returns
                // false, the same value used for a failed connection lookup.
                if (intRowsAffected == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }

            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean InsertRow(
            dstContactType.tblContactTypeRow vdrContactType,
            ref Int32 rintPKRowJustInserted)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            // A new parameter builder is created per call, and it holds no link to the command
            // after SetParameter returns.
            clsDALContactTypeParameter clsDALContactTypeParameter = new clsDALContactTypeParameter();
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spInsertContactType";
                cmd.CommandText = strErrMsg;
                // SetParameter receives the command by ref and fills its Parameters from the row;
                // the Insert value tells it which parameter set to add.
                clsDALContactTypeParameter.SetParameter(ref cmd,
                    vdrContactType, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row, so the procedure must
                // return the new key as an int; a null or another type makes the cast throw, and
                // rintPKRowJustInserted then keeps its previous value.
                rintPKRowJustInserted = (Int32)cmd.ExecuteScalar(); // IDENTITY INSERT
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            // Insert has no row-count check, so it returns the connection lookup's result whenever
            // no exception occurs.
            return blnSelected;
        }

        /// <summary>
        /// Runs the same insert on a connection and transaction owned by the caller, so several
        /// writes can commit or roll back together; rcnn must already be open and rtrn must belong
        /// to it.
        /// </summary>
        public Boolean InsertRow(
            dstContactType.tblContactTypeRow vdrContactType,
            ref Int32 rintPKRowJustInserted,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            clsDALContactTypeParameter clsDALContactTypeParameter = new clsDALContactTypeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spInsertContactType";
                cmd.CommandText = strErrMsg;
                clsDALContactTypeParameter.SetParameter(ref cmd,
                    vdrContactType, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires Transaction to be set when the connection has a pending local
                // transaction; without it ExecuteScalar throws.
                cmd.Transaction = rtrn;
                // This overload never opens or closes rcnn and never commits or rolls back, even
                // after an exception; all of that stays with the caller.
                rintPKRowJustInserted = (Int32)cmd.ExecuteScalar(); // IDENTITY INSERT
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            // No connection lookup runs in this overload, so every normal completion returns true.
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean UpdateRow(dstContactType.tblContactTypeRow vdrContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            Int32 intRowsAffected = 0;
            clsDALContactTypeParameter clsDALContactTypeParameter = new clsDALContactTypeParameter();
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spUpdateContactType";
                cmd.CommandText = strErrMsg;
                // The Update value is passed to the builder, which chooses the parameter set from
                // it.
                clsDALContactTypeParameter.SetParameter(ref cmd,
                    vdrContactType, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // Example: if the row's key matches nothing, the procedure updates 0 rows and the
                // method returns false rather than throwing.
                if (intRowsAffected == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }

            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean UpdateRow(
            dstContactType.tblContactTypeRow vdrContactType,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            // Like the transactional insert, this runs on the caller's open connection and
            // transaction and leaves opening, closing, commit and rollback to the caller; it
            // returns false only when no row is updated.
            Boolean blnSelected = true;
            String strErrMsg = "";
            Int32 intRowsAffected = 0;
            clsDALContactTypeParameter clsDALContactTypeParameter = new clsDALContactTypeParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spUpdateContactType";
                cmd.CommandText = strErrMsg;
                clsDALContactTypeParameter.SetParameter(ref cmd,
                    vdrContactType, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // Setting the transaction is required for the command to run on a connection that
                // has an active transaction.
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSelected = false;
                }
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }

            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean SelectByFKContact(int vintFK, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectByFKForContactTypeByContact";
                cmd.CommandText = strErrMsg;
                // The contact key goes in as @lngFK, and every row the procedure returns for it is
                // loaded; false means no rows were loaded into an empty table.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean DeleteByFKContact(int vintFK)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            Int32 intRowsAffected = 0;
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Deletes through the same @lngFK parameter; a contact with no matching rows gives
                // 0 affected and false.
                strErrMsg = "spDeleteByFKForContactTypeByContact";
                cmd.CommandText = strErrMsg;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // A -1 from a procedure that turns row counting off is not 0, so the result stays
                // true.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }

            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean SelectContactTypesByCompany(int vintFKCompany, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spxSelectContactTypesByCompany";
                cmd.CommandText = strErrMsg;
                // The company key is passed as @lngFKCompany, an int like every key in this class.
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintFKCompany;
                cmd.Connection = cnn;
                cnn.Open();
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean SelectDistinctContactTypesByFKContact(int vintFKContact, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spxSelectDistinctContactTypesByFKContact";
                cmd.CommandText = strErrMsg;
                // Parameter names must match the procedure's own declarations, so this uses
                // @lngFKContact where SelectByFKContact uses @lngFK for the same kind of key.
                cmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vintFKContact;
                cmd.Connection = cnn;
                cnn.Open();
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            return blnSelected;
        }
        //-----------------------------------------------------------
        public Boolean SelectContactTypeByContactandenmContactType(
            int vintFKContact, int vlngenmContactType, ref dstContactType.tblContactTypeDataTable rdtContactType)
        {
            Boolean blnSelected = true;
            String strErrMsg = "";
            String strSQL = "";
            try
            {
                clsConnection conConnectionDB = new clsConnection();
                blnSelected = conConnectionDB.GetConnectionString(ref strSQL);
                SqlConnection cnn = new SqlConnection(strSQL);	// pass: connection string
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spxSelectContactTypeByContactandenmContactType";
                cmd.CommandText = strErrMsg;
                cmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vintFKContact;
                // Both filters are ints, and the second is passed through as given with no range
                // check.
                cmd.Parameters.Add("@lngenmContactType", SqlDbType.Int).Value = vlngenmContactType;
                cmd.Connection = cnn;
                cnn.Open();
                rdtContactType.Load(cmd.ExecuteReader()); // query the db
                // Example: a contact and type value with no matching row load nothing into an
                // empty table, so the method returns false.
                if (rdtContactType.Rows.Count == 0)
                {
                    blnSelected = false;
                }
                cnn.Close();
            }
            catch (SqlException exc_SQL)
            {
                blnSelected = false;
                throw exc_SQL;
            }
            catch (Exception exc)
            {
                blnSelected = false;
                throw exc;
            }
            // Returns true only when the connection lookup returned true and at least one row is
            // present in the table.
            return blnSelected;
        }
    }
}
