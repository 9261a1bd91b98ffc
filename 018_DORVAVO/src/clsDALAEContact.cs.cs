/*
 * Reads, inserts, updates and deletes rows of the AE contact table by calling SQL Server stored
 * procedures, with one public method per operation. Most methods get a connection string from
 * clsConnection, open their own SqlConnection, run one procedure and close it again. The InsertRow
 * and UpdateRow overloads that take a connection and transaction instead run on the caller's open
 * connection and leave opening, committing and closing to the caller. Insert and update values
 * reach the command through clsDALAEContactParameter.SetParameter. Select methods fill a typed
 * table passed by reference, and every method reports database errors by rethrowing rather than
 * through its bool result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so no state carries between calls; each method builds its own command and,
    /// apart from the transactional overloads, its own connection.
    /// </summary>
    public class clsDALAEContact
    {
        //-----------------------------------------------------------SelectRow-----------------------------------------------------------------

        public bool SelectRow(int vintPK, ref Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The result of GetConnectionString becomes the starting return value, and nothing
                // later sets it back to true, so a false here makes the method return false even
                // when rows do load.
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                // With StoredProcedure the CommandText is only a procedure name, and the
                // parameters are bound to that procedure by name.
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spSelect1AEContact";

                dbCommand.CommandText = strSQLQuery;
                // The key is sent as a SQL int, matching the 32-bit vintPK.
                dbCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                // Load reads every row the procedure returns into the caller's table. Rows already
                // in the table are kept, and a returned row whose primary key matches an existing
                // one is merged into it under the default LoadOption.PreserveChanges instead of
                // being added.
                rdtAEContact.Load(dbCommand.ExecuteReader());
                // The count covers the whole table, not only rows from this call. For example, a
                // table passed in holding 2 rows, with the procedure returning none, still has
                // Count 2, so the method returns true.
                if (rdtAEContact.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                // Close is reached only when every step above succeeded; an exception jumps
                // straight to the catch blocks.
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                // The throw leaves the method, so this false is never returned; SQL errors reach
                // the caller only as the exception.
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // Catches everything else, such as a null rdtAEContact failing at Load or a
                // malformed connection string failing in the SqlConnection constructor, and passes
                // it on in the same way.
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------SelectRow-----------------------------------------------------------------



        //-----------------------------------------------------------SelectRows-----------------------------------------------------------------

        public bool SelectRows(ref Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // This procedure takes no parameters, so the whole AE contact table is read.
                strSQLQuery = "spSelectAllAEContact";

                dbCommand.CommandText = strSQLQuery;
                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                rdtAEContact.Load(dbCommand.ExecuteReader());
                // As in SelectRow, a table that was already non-empty before the call keeps this
                // false from happening.
                if (rdtAEContact.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------SelectRows-----------------------------------------------------------------

        //-----------------------------------------------------------DeleteRow-----------------------------------------------------------------

        public bool DeleteRow(int vintPK)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            // Receives the affected-row count from ExecuteNonQuery, here the number of rows
            // deleted.
            int intRowInserted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spDelete1AEContact";

                dbCommand.CommandText = strSQLQuery;
                dbCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                // ExecuteNonQuery returns the rows affected, or -1 if the procedure turns off row
                // counts with SET NOCOUNT ON.
                intRowInserted = dbCommand.ExecuteNonQuery();
                // Only exactly 0 gives false. A missing key gives 0 and returns false, one deleted
                // row gives 1 and returns true, and -1 also returns true.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------DeleteRow-----------------------------------------------------------------

        //-----------------------------------------------------------DeleteRows-----------------------------------------------------------------

        public bool DeleteRows()
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            int intRowInserted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // Deletes every AE contact row through a procedure that takes no parameters.
                strSQLQuery = "spDeleteAllAEContact";

                dbCommand.CommandText = strSQLQuery;

                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                intRowInserted = dbCommand.ExecuteNonQuery();
                // An already empty table affects 0 rows, so false here can mean there was nothing
                // to delete rather than a failure.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------DeleteRows-----------------------------------------------------------------



        //----------------------------------------------------------------InsertRow---------------------------------------------------------------------

        public bool InsertRow(Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, ref int rintPKRowJustInserted)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            // The parameter helper is created outside the try block and is used once, to fill the
            // command's parameters.
            clsDALAEContactParameter clsDALAEContactParameter = new clsDALAEContactParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spInsertAEContact";

                dbCommand.CommandText = strSQLQuery;
                // SetParameter adds the row's values to this same command; the Insert kind is
                // passed so the helper builds the insert form of the parameter list.
                clsDALAEContactParameter.SetParameter(ref dbCommand, vdrAEContact, clsEnum.enmSQLOperation.Insert);

                dbCommand.Connection = dbConnection;

                dbConnection.Open();

                // The (int) unboxes the first column of the first row, so the procedure must
                // return the new key as a SQL int. A DBNull, any other numeric type or no result
                // set at all throws, and in that case rintPKRowJustInserted is left unchanged.
                rintPKRowJustInserted = (int)dbCommand.ExecuteScalar();                

                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            // There is no affected-row check, so without an exception the result is simply
            // whatever GetConnectionString returned.
            return blnRetValue;
        }



        /// <summary>
        /// Does the same insert on a connection the caller has already opened and inside the
        /// caller's transaction. It never opens, commits, rolls back or closes anything, so several
        /// calls can be grouped and then committed or rolled back together.
        /// </summary>
        public bool InsertRow(Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            string strSQLQuery = "";

            clsDALAEContactParameter clsDALAEContactParameter = new clsDALAEContactParameter();

            try
            {
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spInsertAEContact";

                dbCommand.CommandText = strSQLQuery;
                clsDALAEContactParameter.SetParameter(ref dbCommand, vdrAEContact, clsEnum.enmSQLOperation.Insert);


                dbCommand.Connection = rcnn;
                // When a connection has a pending local transaction, SqlCommand will not execute
                // unless its Transaction is set to that transaction, so rtrn must belong to rcnn.
                dbCommand.Transaction = rtrn;

                // The key is read inside the transaction; if the caller later rolls back, this key
                // names a row that no longer exists.
                rintPKRowJustInserted = (int)dbCommand.ExecuteScalar();


            }
            catch (SqlException exc)
            {
                blnRetValue = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;

                throw exc;
            }
            return blnRetValue;

        }
        //----------------------------------------------------------------InsertRow---------------------------------------------------------------------

        //----------------------------------------------------------------UpdateRow---------------------------------------------------------------------

        public bool UpdateRow(Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            int intRowInserted = 0;

            clsDALAEContactParameter clsDALAEContactParameter = new clsDALAEContactParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spUpdateAEContact";

                dbCommand.CommandText = strSQLQuery;
                // The Update kind is passed so that SetParameter builds the update form of the
                // parameter list for this row.
                clsDALAEContactParameter.SetParameter(ref dbCommand, vdrAEContact, clsEnum.enmSQLOperation.Update);


                dbCommand.Connection = dbConnection;

                dbConnection.Open();

                intRowInserted = (int)dbCommand.ExecuteNonQuery();
                // Zero affected rows means the procedure matched no row, for example when the key
                // no longer exists; this is reported as false rather than as an exception.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;
                }

                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Transactional form of UpdateRow: it uses the caller's open connection and transaction
        /// and leaves commit or rollback to the caller.
        /// </summary>
        public bool UpdateRow(Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            string strSQLQuery = "";

            int intRowInserted = 0;

            clsDALAEContactParameter clsDALAEContactParameter = new clsDALAEContactParameter();

            try
            {
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                strSQLQuery = "spUpdateAEContact";

                dbCommand.CommandText = strSQLQuery;
                clsDALAEContactParameter.SetParameter(ref dbCommand, vdrAEContact, clsEnum.enmSQLOperation.Update);


                dbCommand.Connection = rcnn;
                // As in the transactional InsertRow, the command must be enlisted in rtrn or it
                // will not run on rcnn.
                dbCommand.Transaction = rtrn;

                intRowInserted = dbCommand.ExecuteNonQuery();

                // A false here does not roll anything back; the caller must check the result and
                // decide whether to end its transaction.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;

                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;

                throw exc;
            }
            return blnRetValue;

        }
        //----------------------------------------------------------------UpdateRow---------------------------------------------------------------------


        //-----------------------------------------------------------SelectByFKLUTitle-----------------------------------------------------------------

        public bool SelectByFKLUTitle(int vintFK, ref Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // Selects the AE contacts linked to one LU title key rather than one contact.
                strSQLQuery = "spSelectByFKForAEContactByLUTitle";

                dbCommand.CommandText = strSQLQuery;
                // Passed as @lngFK, unlike the @lngPK used by the single-row methods.
                dbCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                rdtAEContact.Load(dbCommand.ExecuteReader());
                // Zero matching contacts for this key leaves the table empty and the method
                // returns false, unless the table already held rows.
                if (rdtAEContact.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;

        }

        //-----------------------------------------------------------SelectByFKLUTitle-----------------------------------------------------------------


        //-----------------------------------------------------------SelectByFKCompany-----------------------------------------------------------------

        public bool SelectByFKCompany(int vintFK, ref Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // Selects the AE contacts linked to one company key, following the same pattern as
                // SelectByFKLUTitle.
                strSQLQuery = "spSelectByFKForAEContactByCompany";

                dbCommand.CommandText = strSQLQuery;
                dbCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                rdtAEContact.Load(dbCommand.ExecuteReader());
                // False means no contact references this company, provided the table was empty on
                // entry.
                if (rdtAEContact.Rows.Count == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;

        }

        //-----------------------------------------------------------SelectByFKCompany-----------------------------------------------------------------



        //-----------------------------------------------------------DeleteByFKLUTitle-----------------------------------------------------------------

        public bool DeleteByFKLUTitle(int vintFK)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            int intRowInserted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // Deletes every AE contact that refers to the given LU title key, so a single call
                // can remove many rows.
                strSQLQuery = "spDeleteByFKForAEContactByLUTitle";

                dbCommand.CommandText = strSQLQuery;
                dbCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                intRowInserted = dbCommand.ExecuteNonQuery();
                // Any positive count returns true; 0 means no contact referenced the key.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------DeleteByFKLUTitle-----------------------------------------------------------------

        //-----------------------------------------------------------DeleteByFKCompany-----------------------------------------------------------------

        public bool DeleteByFKCompany(int vintFK)
        {
            
            bool blnRetValue = true;
            string strSQLQuery = "";
            string strConnectionString = "";

            int intRowInserted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection dbConnection = new SqlConnection(strConnectionString);
                SqlCommand dbCommand = new SqlCommand();
                dbCommand.CommandType = CommandType.StoredProcedure;

                // Deletes every AE contact that refers to the given company key.
                strSQLQuery = "spDeleteByFKForAEContactByCompany";

                dbCommand.CommandText = strSQLQuery;
                dbCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                dbCommand.Connection = dbConnection;
                dbConnection.Open();
                intRowInserted = dbCommand.ExecuteNonQuery();
                // Zero deleted rows returns false, which includes the case where the company had
                // no contacts.
                if (intRowInserted == 0)
                {
                    blnRetValue = false;
                }
                dbConnection.Close();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        //-----------------------------------------------------------DeleteByFKCompany-----------------------------------------------------------------

    }
}
