using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// Data Access Layer (DAL) for the LUNICode Datatable.
    /// Has methods for getting (Select) data out of the LUNICode Datatable.
    /// Has methods for deleting (Delete) data from the LUNICode Datatable.
    /// Has methods for inserting (Insert) data into the LUNICode Datatable.
    /// Has methods for updating (Update) data in the LUNICode Datatable.
    public class clsDALLUNICode
    {
        /// Selects the dstLUNICode.tblLUNICodeDataTable PK for (vstrNICode) into (rdtLUNICode).
        /// True if the select completed successfully. False if no rows were found.
        public bool SelectPKFromNICode(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode, string vstrNICode)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            // Each method opens its own connection unless it takes the caller's connection and
            // transaction. Close() is reached only on success, so an exception leaves the
            // connection for the garbage collector and the pool.
            try
            {

                clsConnection connction = new clsConnection();
                // The result of GetConnectionString is overwritten by later assignments, so a
                // failed lookup shows up as a connection error rather than a false return.
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // This is the only procedure name written in brackets, and SQL Server accepts both
                // forms.
                strStoredProcedureName = "[spxSelectLUNICodePKFromNICode]";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@strNICode", System.Data.SqlDbType.NVarChar).Value = vstrNICode;
                cmd.Connection = cnn;
                cnn.Open();

                // Load merges into the caller's table without clearing it first. If the table
                // already holds rows, Rows.Count can be nonzero even when the query found nothing.
                rdtLUNICode.Load(cmd.ExecuteReader());

                // Returns false when nothing is found, so "no match" is told apart from an error,
                // which throws.
                if (rdtLUNICode.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Returns the dstLUNICode.tblLUNICodeDataTable row for the PK (vintPK).
        /// int PK of the row to select.
        /// dstLUNICode.tblLUNICodeDataTable with the selected row. Empty if the row was not found to select.
        /// True if the select completed successfully. False if no rows were found.
        public bool SelectRow(int vintPK, ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            try
            {

                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // @lngPK is an Int while the public parameter is an int, so keys beyond Int32
                // cannot be passed.
                strStoredProcedureName = "spSelect1LUNICode";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();

                rdtLUNICode.Load(cmd.ExecuteReader());

                if (rdtLUNICode.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Returns all dstLUNICode.tblLUNICodeDataTable rows in the database into (rdtLUNICode).
        /// dstLUNICode.tblLUNICodeDataTable with the selected rows. Empty if the rows was not found to select.
        /// True if the select completed successfully. False if no rows were found.
        public bool SelectRows(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            try
            {

                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllLUNICode";
                cmd.CommandText = strStoredProcedureName;
                cmd.Connection = cnn;
                cnn.Open();

                rdtLUNICode.Load(cmd.ExecuteReader());

                // An empty lookup table returns false even though the query succeeded.
                if (rdtLUNICode.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Deletes the dstLUNICode.tblLUNICodeDataTable row for the PK (vintPK).
        /// int PK of the row to delete.
        /// True if the delete completed successfully. False if no rows were deleted.
        public bool DeleteRow(int vintPK)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            // rows affected
            int intRowsAffected = 0;

            try
            {
                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1LUNICode";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();

                // The rows affected count depends on the procedure. If it sets NOCOUNT ON,
                // ExecuteNonQuery returns -1, which is not 0, and the result reads as success.
                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Deletes all available dstLUNICode.tblLUNICodeDataTable rows from the database.
        /// True if the delete completed successfully. False if no rows were deleted.
        public bool DeleteRows()
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            // rows affected
            int intRowsAffected = 0;

            try
            {
                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllLUNICode";
                cmd.CommandText = strStoredProcedureName;
                cmd.Connection = cnn;
                cnn.Open();

                // DeleteRows removes every row the procedure covers. An already empty table
                // returns false.
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Inserts the dstLUNICode.tblLUNICodeDataTable row (vdrLUNICode) as a row in the database.
        /// dstLUNICode.tblLUNICodeDataTable row to insert.
        /// int PK of the row inserted into the database.
        /// True if the insert completed successfully.
        public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            // Parameter calls
            clsDALLUNICodeParameter objDALLUNICodeParameter = new clsDALLUNICodeParameter();

            // The parameter builder is created before try but used only inside it, and its boolean
            // result is ignored.
            try
            {
                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUNICode";
                cmd.CommandText = strStoredProcedureName;

                // Insert adds no @lngPK, so the procedure must generate the key and select it
                // back.
                objDALLUNICodeParameter.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();

                // The procedure's first result column must be a non-null int. A null or a decimal
                // such as SCOPE_IDENTITY() makes the cast throw InvalidCastException.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Inserts the dstLUNICode.tblLUNICodeDataTable row (vdrLUNICode) as a row in the database.
        /// dstLUNICode.tblLUNICodeDataTable row to insert.
        /// int PK of the row inserted into the database.
        /// SqlConnection ref for the connection to the database.
        /// SqlTransaction ref for the current transaction.
        /// True if the insert completed successfully.
        public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // Parameter calls
            clsDALLUNICodeParameter objDALLUNICodeParameter = new clsDALLUNICodeParameter();

            // This overload runs within the caller's transaction. It neither opens nor closes
            // rcnn, and commit or rollback stays with the caller.
            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUNICode";
                cmd.CommandText = strStoredProcedureName;

                objDALLUNICodeParameter.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // The transaction must belong to rcnn, or SqlClient rejects the command. rcnn must
                // already be open.
                cmd.Transaction = rtrn;

                // rintPKRowJustInserted is assigned only when the call succeeds. On an exception
                // it keeps its earlier value.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Updates the dstLUNICode.tblLUNICodeDataTable in the database with the row (vdrLUNICode) whose PK also exists in the database.
        /// dstLUNICode.tblLUNICodeDataTable row to update in the database.
        /// True if the update completed successfully. False if no rows were updated.
        public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // connection string
            string strConnectionString = "";

            // rows affected
            int intRowsAffected = 0;

            // Parameter calls
            clsDALLUNICodeParameter objDALLUNICodeParameter = new clsDALLUNICodeParameter();

            try
            {
                clsConnection connction = new clsConnection();
                blnReturn = connction.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUNICode";
                cmd.CommandText = strStoredProcedureName;

                // Update adds @lngPK from the row, so the row's key must already exist in the
                // database for any row to be affected.
                objDALLUNICodeParameter.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();

                // A key that is not found returns false rather than throwing, so callers must
                // check the result.
                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }

                cnn.Close();
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

        /// Updates the dstLUNICode.tblLUNICodeDataTable in the database with the row (vdrLUNICode) whose PK also exists in the database.
        /// dstLUNICode.tblLUNICodeDataTable row to update in the database.
        /// SqlConnection ref for the connection to the database.
        /// SqlTransaction ref for the current transaction.
        /// True if the update completed successfully. False if no rows were updated.
        public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // return value
            bool blnReturn = true;

            // stored procedure name
            string strStoredProcedureName = "";

            // rows affected
            int intRowsAffected = 0;

            // Parameter calls
            clsDALLUNICodeParameter objDALLUNICodeParameter = new clsDALLUNICodeParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUNICode";
                cmd.CommandText = strStoredProcedureName;

                objDALLUNICodeParameter.SetParameter(ref cmd, vdrLUNICode, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                // The transaction is left open on failure, and the caller decides whether to roll
                // back.
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException expSQLError)
            {
                blnReturn = false;
                throw expSQLError;
            }
            catch (Exception expError)
            {
                blnReturn = false;
                throw expError;
            }

            return blnReturn;

        }

    }

}
