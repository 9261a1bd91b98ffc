using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for company beneficiary credential links. Each method without connection and
    /// transaction parameters opens its own connection from clsConnection and closes it at the end.
    /// The overloads that take rcnn and rtrn leave opening, committing and closing to the caller.
    /// Exceptions are always rethrown. A false return therefore means that no rows were found or
    /// affected, or that the connection string lookup reported false.
    /// </summary>
    public class clsDALCompanyBeneficaryCredential
    {
        #region SelectRow
        /// <summary>
        /// SelectRow
        /// SelectRow method will select a row from the database given its primary key value
        /// The PK value is given as an input parameter value 
        /// Output ref parameter values will return the row selected. 
        /// The function will return true or false depending on whether the row was selected successfully.
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <param name="rdtCompanyBeneficaryCredential">ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable</param>
        /// <returns>bool</returns>
        public bool SelectRow(int vintPK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spSelect1CompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds the reader's rows to whatever the table already holds, and the count
                // check below includes those rows too. Pass an empty table if false should mean
                // "no row has this key".
                rdtCompanyBeneficaryCredential.Load(cmd.ExecuteReader());
                // A missing key gives false rather than an exception, so callers must check the
                // return value.
                if (rdtCompanyBeneficaryCredential.Rows.Count == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region SelectRows
        /// <summary>
        /// SelectRows
        /// The SelectRows method will get all of the rows from the table
        /// The rows are loaded into the given datatable
        /// The function will return true or false depending on whether the rows where selected successfully.
        /// </summary>
        /// <param name="rdtCompanyBeneficaryCredential">ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable</param>
        /// <returns>bool</returns>
        public bool SelectRows(ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // This procedure takes no parameters and returns every row of the table.
                strCommandText = "spSelectAllCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows are added to the given table, so any rows the caller already loaded stay in
                // it.
                rdtCompanyBeneficaryCredential.Load(cmd.ExecuteReader());
                // An empty table in the database gives false. Callers should not treat that as an
                // error.
                if (rdtCompanyBeneficaryCredential.Rows.Count == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion 
        #region DeleteRow
        /// <summary>
        /// DeleteRow
        /// The DeleteRow method deletes the row from the database given the row's PK value.
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <returns>bool</returns>
        public bool DeleteRow(int vintPK)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spDelete1CompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the row count reported by the procedure. If the
                // procedure turns row counts off it returns -1, which is not 0 and is read as
                // success.
                intRowsAffected = cmd.ExecuteNonQuery();
                // Deleting a key that does not exist gives false, not an exception.
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region DeleteRows
        /// <summary>
        /// DeleteRows
        /// The DeleteRows method deletes all of rows from the database.
        /// A check is made to determine the number of rows deleted. If zero then the function returns false.
        /// </summary>
        /// <returns>bool</returns>
        public bool DeleteRows()
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every row of the table in one call, with no filter and no parameters.
                strCommandText = "spDeleteAllCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // On a table that is already empty no rows are affected and the method returns
                // false.
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion

        #region InsertRow
        /// <summary>
        /// InsertRow
        /// The InsertRow method insert a row into the database table.
        /// The row values are given as an input parameter value.
        /// The function returns true or false depending on whether the row was inserted successfully.
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <returns>bool</returns>
        public bool InsertRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, ref int rintPKRowJustInserted)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            // The parameter helper is created outside the try block. Only the command building and
            // execution steps are guarded.
            clsDALCompanyBeneficaryCredentialParameter objClsDALCompanyBeneficaryCredentialParameter = new clsDALCompanyBeneficaryCredentialParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                //set the parameters
                objClsDALCompanyBeneficaryCredentialParameter.SetParameter(ref cmd, vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();		//open the connection
                // The procedure must return the new key as an int in the first column of the first
                // row. A null or a value of another type makes the cast throw, and that exception
                // is rethrown. rintPKRowJustInserted is set only when the call succeeds.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                // Runs only when every step before it succeeded.
                cnn.Close();	//always close the connection!
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region InsertRow2
        /// <summary>
        /// InsertRowMethod 2
        /// This method (InsertRow2) is used when two dal methods need to generate an insert sql statements
        /// in one transaction, ie, they need to perform a transaction of work. The SqlConnection and SqlTransactions are 
        /// given as parameters. Becuase the connection and transaction were given the previous dal method is responsible for 
        /// closing the connection when the transaction has completed
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>bool</returns>
        public bool InsertRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, ref int rintPKRowJustInserted, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            // Same parameter helper as the standalone insert, so both overloads send identical
            // parameters.
            clsDALCompanyBeneficaryCredentialParameter objClsDALCompanyBeneficaryCredentialParameter = new clsDALCompanyBeneficaryCredentialParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spInsertCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                //set the parameters
                objClsDALCompanyBeneficaryCredentialParameter.SetParameter(ref cmd, vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation.Insert);
                // The command joins the caller's connection and transaction. rcnn must already be
                // open and rtrn must belong to it, otherwise ExecuteScalar throws. Nothing is
                // opened, committed, rolled back or closed here.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // The key returned here is only final once the caller commits rtrn. If rtrn is
                // rolled back, the key refers to a row that no longer exists.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region UpdateRow
        /// <summary>
        /// UpdateRow
        /// The UpdateRow method updates a row in the database given its PK value.
        /// It also requires the updated values of the row 
        /// The UpdateRow method updates a row in the database table given an input dataRow value.
        /// The function returns true or false depending on whether the row was updated successfully.
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow</param>
        /// <returns>bool</returns>
        public bool UpdateRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALCompanyBeneficaryCredentialParameter objClsDALCompanyBeneficaryCredentialParameter = new clsDALCompanyBeneficaryCredentialParameter();
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                //set the parameters
                objClsDALCompanyBeneficaryCredentialParameter.SetParameter(ref cmd, vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                //failed to update record
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region UpdateRow2
        /// <summary>
        /// UpdateRowMethod 2
        /// This method (UpdateRow2) is used when two dal methods need to generate an update sql statements
        /// in one transaction, ie, they need to perform a transaction of work. The SqlConnection and SqlTransactions are 
        /// given as parameters. Becuase the connection and transaction were given the previous dal method is responsible for 
        /// closing the connection when the transaction has completed 
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow</param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>bool</returns>
        public bool UpdateRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            int intRowsAffected = 0;
            clsDALCompanyBeneficaryCredentialParameter objClsDALCompanyBeneficaryCredentialParameter = new clsDALCompanyBeneficaryCredentialParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strCommandText = "spUpdateCompanyBeneficaryCredential";
                cmd.CommandText = strCommandText;
                //get the parameters
                objClsDALCompanyBeneficaryCredentialParameter.SetParameter(ref cmd, vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation.Update);
                // Runs on the caller's open connection inside rtrn. Committing or rolling back
                // after this call is the caller's job.
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                //failed to update record
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
            }
            catch(SqlException ex)
            {
                isSuccessful = false;
               throw ex;
            }
            catch(Exception ex)
            {
                isSuccessful = false; 
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region SelectByFKCompany
        /// <summary>
        /// SelectByCompany
        /// The SelectByForeignKey method will select rows from the database where the foreign key matches the given value
        /// The Foreign Key value is given as an input parameter value.
        /// The function will return a typed dataset representing the selected rows
        /// The function will return true or false depending on whether the rows where selected successfully.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <param name="rdtCompanyBeneficaryCredential">ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable</param>
        /// <returns>bool</returns>
        public bool SelectByFKCompany(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // @lngFK is matched against the company foreign key by this procedure. The
                // procedure name fixes which column the value means.
                strCommandText = "spSelectByFKForCompanyBeneficaryCredentialByCompany";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows are added to the given table, so reusing a filled table mixes results from
                // earlier calls.
                rdtCompanyBeneficaryCredential.Load(cmd.ExecuteReader());
                // A company with no linked rows gives false, not an exception.
                if (rdtCompanyBeneficaryCredential.Rows.Count == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion 
        #region SelectByFKBeneficiary
        /// <summary>
        /// SelectByBeneficiary
        /// The SelectByForeignKey method will select rows from the database where the foreign key matches the given value
        /// The Foreign Key value is given as an input parameter value.
        /// The function will return a typed dataset representing the selected rows
        /// The function will return true or false depending on whether the rows where selected successfully.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <param name="rdtCompanyBeneficaryCredential">ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable</param>
        /// <returns>bool</returns>
        public bool SelectByFKBeneficiary(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same pattern as SelectByFKCompany, but @lngFK is matched against the beneficiary
                // key.
                strCommandText = "spSelectByFKForCompanyBeneficaryCredentialByBeneficiary";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompanyBeneficaryCredential.Load(cmd.ExecuteReader());
                // A beneficiary with no linked rows gives false.
                if (rdtCompanyBeneficaryCredential.Rows.Count == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion 
        #region SelectByFKCredential
        /// <summary>
        /// SelectByCredential
        /// The SelectByForeignKey method will select rows from the database where the foreign key matches the given value
        /// The Foreign Key value is given as an input parameter value.
        /// The function will return a typed dataset representing the selected rows
        /// The function will return true or false depending on whether the rows where selected successfully.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <param name="rdtCompanyBeneficaryCredential">ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable</param>
        /// <returns>bool</returns>
        public bool SelectByFKCredential(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same pattern as the other FK selects, but @lngFK is matched against the
                // credential key.
                strCommandText = "spSelectByFKForCompanyBeneficaryCredentialByCredential";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtCompanyBeneficaryCredential.Load(cmd.ExecuteReader());
                // A credential with no linked rows gives false.
                if (rdtCompanyBeneficaryCredential.Rows.Count == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion 
        #region DeleteRowByFKCompany
        /// <summary>
        /// DeleteByCompany
        /// The DeleteByFK method deletes rows for the given foreign key value. A check is made to determine the number of rows deleted. If zero then the function returns false.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <returns>bool</returns>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every link row for the given company in one call.
                strCommandText = "spDeleteByFKForCompanyBeneficaryCredentialByCompany";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // A company with no links gives false. That is an empty result, not a failure.
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region DeleteRowByFKBeneficiary
        /// <summary>
        /// DeleteByBeneficiary
        /// The DeleteByFK method deletes rows for the given foreign key value. A check is made to determine the number of rows deleted. If zero then the function returns false.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <returns>bool</returns>
        public bool DeleteByFKBeneficiary(int vintFK)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every link row for the given beneficiary.
                strCommandText = "spDeleteByFKForCompanyBeneficaryCredentialByBeneficiary";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // A beneficiary with no links gives false.
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
        #region DeleteRowByFKCredential
        /// <summary>
        /// DeleteByCredential
        /// The DeleteByFK method deletes rows for the given foreign key value. A check is made to determine the number of rows deleted. If zero then the function returns false.
        /// </summary>
        /// <param name="vintFK">int</param>
        /// <returns>bool</returns>
        public bool DeleteByFKCredential(int vintFK)
        {
            bool isSuccessful = true;
            string strCommandText = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objClsConnection = new clsConnection();
                // get the connectionstring from the clsConnection object                 
                isSuccessful = objClsConnection.GetConnectionString(ref strConnectionString);
                // create connection object
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Removes every link row for the given credential.
                strCommandText = "spDeleteByFKForCompanyBeneficaryCredentialByCredential";
                cmd.CommandText = strCommandText;
                // add paraneter to command object
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // A credential with no links gives false.
                if(intRowsAffected == 0)
                {
                    isSuccessful = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException ex)
            {
                isSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                isSuccessful = false;
                throw ex;
            }
            return isSuccessful;
        }
        #endregion
    }
}
