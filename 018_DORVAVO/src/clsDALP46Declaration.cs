/*
 * Runs six SQL Server stored procedures against the P46 declaration table: fetch one row by key,
 * fetch all rows, delete one row by key, delete all rows, insert a row and update a row. The
 * methods share no state and can be called in any order. Each one gets a connection string from
 * clsConnection, opens its own SqlConnection and runs one procedure on it. Reads load rows into a
 * typed DataTable that the caller supplies. Insert and update take a typed row and let
 * clsDALP46DeclarationParameter add the column parameters. Each method returns a bool for rows
 * found or affected, and rethrows any exception to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Summary desription for clsDALP46Declaration.
	/// </summary>

public class clsDALP46Declaration
{	
	    /// <summary>
	    /// Loads the row whose key is vintPK through spSelect1P46Declaration into the caller's
	    /// table. It returns true only when GetConnectionString reported true and the table holds
	    /// at least one row afterwards. For example, key 42 with no matching row, passed an empty
	    /// table, returns false.
	    /// </summary>
	    public bool SelectRow(int vintPK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                // The return value starts from GetConnectionString's result, and later steps can
                // only set it to false. A false from this call is therefore returned even when the
                // procedure finds rows. The same holds in every method of this class.
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                // With CommandType.StoredProcedure the CommandText is read as a procedure name,
                // and parameters are passed by name, so "@lngPK" has to match the procedure's
                // parameter name.
                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1P46Declaration";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // DataTable.Load adds the reader's rows to any rows the table already holds; a row
                // with a matching primary key is updated instead of added.
                rdtP46Declaration.Load(cmd.ExecuteReader());

                // Rows.Count covers the whole table, not just the rows read by this call. A table
                // passed in already filled gives true even when the procedure returned nothing.
                if (rdtP46Declaration.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                // Both catch blocks rethrow, so when the connection or the procedure fails, the
                // caller receives the exception rather than a false return value.
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtP46Declaration.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }

        /// <summary>
        /// Loads every row returned by spSelectAllP46Declaration, which takes no parameters. The
        /// return value follows the same rules as SelectRow, so an empty result on an empty table
        /// gives false.
        /// </summary>
        public bool SelectRows(ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllP46Declaration";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;
                cnn.Open();

                rdtP46Declaration.Load(cmd.ExecuteReader());

                if (rdtP46Declaration.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtP46Declaration.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }
	
        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1P46Declaration. It returns false when
        /// the server reports zero affected rows, as for a key that no longer exists; that case
        /// raises no error.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1P46Declaration";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // ExecuteNonQuery returns the row count the server reports. If the procedure
                // switches counts off with SET NOCOUNT ON, the result is -1, which is not 0 and so
                // counts as success.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }
        /// <summary>
        /// Runs spDeleteAllP46Declaration with no parameters. On a table that is already empty the
        /// server reports 0 rows and this returns false, so false here does not signal an error.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllP46Declaration";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }
	
    	/// <summary>
    	/// Inserts vdrP46Declaration through spInsertP46Declaration and writes the first column of
    	/// the procedure's first result row to rintPKRowJustInserted. Outside the catch blocks
    	/// nothing after GetConnectionString changes the return value.
    	/// </summary>
    	public bool InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                string strConn = "";
                clsDALP46DeclarationParameter objclsDALP46DeclarationParameter = new clsDALP46DeclarationParameter();
                        
                try
                {
                    clsConnection objclsConnection = new clsConnection();
                    blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spInsertP46Declaration";

                    cmd.CommandText = strSQL;

                    // Passing Insert makes SetParameter leave out "@lngPK", so the row's own key
                    // column is never sent on insert.
                    objclsDALP46DeclarationParameter.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = cnn;
                    cnn.Open();

                    // rintPKRowJustInserted is assigned only after the call and the unboxing both
                    // succeed. If either throws, the caller's variable keeps whatever value it
                    // held before.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                    cnn.Close();
                }

                
                catch (System.Data.SqlClient.SqlException exc)
                {
                    blnSuccessfull = false;
                    throw exc;
                }
                catch (Exception exc)
                {
                    blnSuccessfull = false;
                    throw exc;
                }
                return blnSuccessfull;
        }
		
        /// <summary>
        /// Updates an existing row through spUpdateP46Declaration. It returns false when the server
        /// reports zero affected rows, for example when the row's key is not in the table.
        /// </summary>
        public bool UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                string strConn = "";
                int intRowsAffected = 0;
                clsDALP46DeclarationParameter objclsDALP46DeclarationParameter = new clsDALP46DeclarationParameter();
                        
                try
                {
                    clsConnection objclsConnection = new clsConnection();
                    blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn);

                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spUpdateP46Declaration";

                    cmd.CommandText = strSQL;

                    // Passing Update makes SetParameter add "@lngPK" from lngPKP46Declaration
                    // ahead of the column values, so the procedure receives the row's key along
                    // with the new data.
                    objclsDALP46DeclarationParameter.SetParameter(ref cmd, vdrP46Declaration, clsEnum.enmSQLOperation.Update);

                    cmd.Connection = cnn;
                    cnn.Open();

                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnSuccessfull = false;
                    }
                    cnn.Close();
                }

                
                catch (System.Data.SqlClient.SqlException exc)
                {
                    blnSuccessfull = false;
                    throw exc;
                }
                catch (Exception exc)
                {
                    blnSuccessfull = false;
                    throw exc;
                }
                return blnSuccessfull;

        }
	
	}
}
