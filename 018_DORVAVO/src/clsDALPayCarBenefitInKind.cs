/*
 * Runs the stored procedures for rows of the pay car benefit-in-kind table. They cover select,
 * insert, update and delete by key; select and delete of all rows; select and delete by one of
 * three foreign keys; and two lookups by employee and registration number. Every method that opens
 * its own connection does so inside a using block, after getting a connection string from
 * clsConnection. The InsertRow and UpdateRow overloads that take a connection and a transaction
 * run on the caller's connection instead, and leave opening, commit, rollback and closing to the
 * caller. Reads fill a typed DataTable from the caller, and writes build their parameters through
 * clsDALPayCarBenefitInKindParameter.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Summary desription for clsDALPayCarBenefitInKind.
	/// </summary>

public class clsDALPayCarBenefitInKind
{	
	    /// <summary>
	    /// Loads the row keyed by vintPK through spSelect1PayCarBenefitInKind. It returns true only
	    /// if GetConnectionString reported true and the table then holds at least one row, counting
	    /// rows it held before the call.
	    /// </summary>
	    public bool SelectRow(int vintPK, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                // The return value starts from GetConnectionString's result, and later steps can
                // only lower it to false. The same holds in every method of this class that calls
                // it.
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1PayCarBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // Load adds to the rows the table already holds, updating rows with a matching
                // primary key. A caller that wants only the result of this call should pass an
                // empty table.
                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                // Close is reached only on success. When an exception is thrown above, the
                // using block closes the connection.
                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Every catch in this class rethrows, so a failed query reaches the caller as an
                // exception, never as a false return value.
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtPayCarBenefitInKind.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }

        /// <summary>
        /// Loads every row from spSelectAllPayCarBenefitInKind, which takes no parameters. False
        /// means the table is still empty after loading, not that the call failed.
        /// </summary>
        public bool SelectRows(ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllPayCarBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtPayCarBenefitInKind.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }
	
        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1PayCarBenefitInKind. It returns false
        /// when the server reports zero affected rows, for example when the key is already gone.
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

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1PayCarBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;
                cnn.Open();

                // If the procedure sets NOCOUNT ON, this is -1 rather than a row count. -1 is not
                // 0, so the method treats it as success.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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
        /// Deletes every row through spDeleteAllPayCarBenefitInKind. An already empty table gives 0
        /// affected rows, so the method returns false even though no error occurred.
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

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllPayCarBenefitInKind";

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
    	/// Stand-alone insert: it opens its own connection, so the insert runs outside any
    	/// transaction the caller holds. The first column of the procedure's first result row goes
    	/// to rintPKRowJustInserted.
    	/// </summary>
    	public bool InsertRow(dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind, ref int rintPKRowJustInserted)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                string strConn = "";
                clsDALPayCarBenefitInKindParameter objclsDALPayCarBenefitInKindParameter = new clsDALPayCarBenefitInKindParameter();
                        
                try
                {
                    clsConnection objclsConnection = new clsConnection();
                    blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                    using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                    {

                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spInsertPayCarBenefitInKind";

                    cmd.CommandText = strSQL;

                    // Parameters are added before the connection opens; a command collects
                    // parameters without needing a connection.
                    objclsDALPayCarBenefitInKindParameter.SetParameter(ref cmd, vdrPayCarBenefitInKind, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = cnn;
                    cnn.Open();

                    // The cast throws InvalidCastException if the procedure returns a decimal (as
                    // SCOPE_IDENTITY does) or null. The exception then leaves through the general
                    // catch once the using block has closed the connection.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                    cnn.Close();
                    }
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
        /// Transaction-bound insert. rcnn must already be open and rtrn must be a transaction begun
        /// on it. SqlClient refuses to run a command on a connection with a pending local
        /// transaction unless the command carries that transaction. Nothing here opens, commits,
        /// rolls back or closes, so after a rethrown exception the caller decides whether to roll
        /// back.
        /// </summary>
        public bool InsertRow(dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                clsDALPayCarBenefitInKindParameter objclsDALPayCarBenefitInKindParameter = new clsDALPayCarBenefitInKindParameter();
                        
                try
                {
                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spInsertPayCarBenefitInKind";

                    cmd.CommandText = strSQL;

                    objclsDALPayCarBenefitInKindParameter.SetParameter(ref cmd, vdrPayCarBenefitInKind, clsEnum.enmSQLOperation.Insert);

                    cmd.Connection = rcnn;
                    // Attaching rtrn puts this insert inside the caller's transaction, so a
                    // rollback by the caller undoes it.
                    cmd.Transaction = rtrn;

                    // If the call or the cast throws, rintPKRowJustInserted keeps its earlier
                    // value, and the transaction stays open for the caller to handle.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();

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
        /// Stand-alone update through spUpdatePayCarBenefitInKind on its own connection. It returns
        /// false when zero rows were affected, for example when the row's key is not in the table.
        /// </summary>
        public bool UpdateRow(dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                string strConn = "";
                int intRowsAffected = 0;
                clsDALPayCarBenefitInKindParameter objclsDALPayCarBenefitInKindParameter = new clsDALPayCarBenefitInKindParameter();
                        
                try
                {
                    clsConnection objclsConnection = new clsConnection();
                    blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                    using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                    {

                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spUpdatePayCarBenefitInKind";

                    cmd.CommandText = strSQL;

                    objclsDALPayCarBenefitInKindParameter.SetParameter(ref cmd, vdrPayCarBenefitInKind, clsEnum.enmSQLOperation.Update);

                    cmd.Connection = cnn;
                    cnn.Open();

                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnSuccessfull = false;
                    }
                    cnn.Close();
                    }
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
        /// Runs the same update on the caller's open connection and transaction. Zero affected rows
        /// returns false without rolling back, which leaves that choice and the commit to the
        /// caller.
        /// </summary>
        public bool UpdateRow(dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
                bool blnSuccessfull = true;
                string strSQL = "";
                int intRowsAffected = 0;
                clsDALPayCarBenefitInKindParameter objclsDALPayCarBenefitInKindParameter = new clsDALPayCarBenefitInKindParameter();
                        
                try
                {
                    System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                    cmd.CommandType = CommandType.StoredProcedure;

                    strSQL = "spUpdatePayCarBenefitInKind";

                    cmd.CommandText = strSQL;

                    objclsDALPayCarBenefitInKindParameter.SetParameter(ref cmd, vdrPayCarBenefitInKind, clsEnum.enmSQLOperation.Update);

                    cmd.Connection = rcnn;
                    cmd.Transaction = rtrn;

                    intRowsAffected = cmd.ExecuteNonQuery();
                    if (intRowsAffected == 0)
                    {
                        blnSuccessfull = false;
                    }
                }
                
                catch (System.Data.SqlClient.SqlException)
                {
                    blnSuccessfull = false;
                    // A bare throw rethrows the caught exception with its original stack trace.
                    throw;
                }
                catch (Exception)
                {
                    blnSuccessfull = false;
                    throw;
                }
                return blnSuccessfull;

        }

    public bool SelectByFKEmployee(int vintFK, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayCarBenefitInKindByEmployee";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtPayCarBenefitInKind.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }

    /// <summary>
    /// Same pattern as SelectByFKEmployee, using the procedure that ends in ByPay. Rows already in
    /// the table count toward the true result.
    /// </summary>
    public bool SelectByFKPay(int vintFK, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayCarBenefitInKindByPay";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtPayCarBenefitInKind.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }

    /// <summary>
    /// Same pattern as SelectByFKEmployee, using the procedure that ends in
    /// ByEmployeeCarBenefitInKind.
    /// </summary>
    public bool SelectByFKEmployeeCarBenefitInKind(int vintFK, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectByFKForPayCarBenefitInKindByEmployeeCarBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0){

                    blnSuccessfull = false;
                }

                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccessfull = false;
                throw exc;
            }
            catch (Exception exc)
            {
                DataRow[] arrdrError = rdtPayCarBenefitInKind.GetErrors();
                blnSuccessfull = false;
                throw exc;
            }
            return blnSuccessfull;

        }

    public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteByFKForPayCarBenefitInKindByEmployee";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                
                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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
    /// Same pattern as DeleteByFKEmployee, using the procedure that ends in ByPay.
    /// </summary>
    public bool DeleteByFKPay(int vintFK)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteByFKForPayCarBenefitInKindByPay";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                
                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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
    /// Same pattern as DeleteByFKEmployee, using the procedure that ends in
    /// ByEmployeeCarBenefitInKind.
    /// </summary>
    public bool DeleteByFKEmployeeCarBenefitInKind(int vintFK)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                
                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteByFKForPayCarBenefitInKindByEmployeeCarBenefitInKind";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                
                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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

    public bool SelectPayCarBenefitInKindPenultimateRowForEmployeeAndRegistrationNumber(int vintFKEmployee, string vstrRegistrationNumber, int vintPKPay, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spxSelectPayCarBenefitInKindPenultimateRowForEmployeeAndRegistrationNumber";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                // If vstrRegistrationNumber is null, the parameter value stays null and SqlClient
                // does not send the parameter at all. The procedure then uses its declared default
                // or raises an error for the missing parameter.
                cmd.Parameters.Add("@strRegistrationNumber", SqlDbType.NVarChar).Value = vstrRegistrationNumber;
                cmd.Parameters.Add("@lngPKPayCurrent", SqlDbType.Int).Value = vintPKPay;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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

        public bool SelectPayCarBenefitInKindLatestRowForEmployeeAndRegistrationNumber(int vintFKEmployee, string vstrRegistrationNumber, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind)
        {
            bool blnSuccessfull = true;
            string strSQL = "";
            string strConn = "";

            try
            {

                clsConnection objclsConnection = new clsConnection();
                blnSuccessfull = objclsConnection.GetConnectionString(ref strConn);

                using (System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spxSelectPayCarBenefitInKindLatestRowForEmployeeAndRegistrationNumber";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vintFKEmployee;
                // As in the penultimate lookup, a null registration number leaves this parameter
                // unsent rather than sending a database null.
                cmd.Parameters.Add("@strRegistrationNumber", SqlDbType.NVarChar).Value = vstrRegistrationNumber;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPayCarBenefitInKind.Load(cmd.ExecuteReader());

                if (rdtPayCarBenefitInKind.Rows.Count == 0)
                {
                    blnSuccessfull = false;
                }

                cnn.Close();
                }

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
