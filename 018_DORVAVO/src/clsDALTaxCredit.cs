/*
 * Runs stored procedures to read, insert, update and delete tax credit rows, and loads the results
 * into a typed dataset table. Most methods follow one pattern: get a connection string from
 * clsConnection, build a StoredProcedure SqlCommand, add parameters directly or through
 * clsDALTaxCreditParameter.SetParameter, execute it, and turn the row or affected-row count into a
 * bool. The InsertRow and UpdateRow overloads that take rcnn and rtrn skip the connection string
 * and run on a connection and transaction the caller owns. This lets several writes commit or roll
 * back together. No state is kept between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALTaxCredit : Object
    {

        /// <summary>
        /// Loads the row keyed by vintPK into rdtTaxCredit through spSelect1TaxCredit. It returns
        /// true only when GetConnectionString returned true and the table holds at least one row
        /// afterwards. Database and other errors are rethrown, not turned into false.
        /// </summary>
        public bool SelectRow(
            int vintPK,
            ref DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                // This result seeds blnAns. Later steps only ever set blnAns to false, never back
                // to true, so a false here becomes the return value unless a later step throws.
                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                // Each call gets its own connection. SqlClient pools connections by default, so
                // opening it usually reuses a pooled physical connection.
                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelect1TaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;

                // Stored procedure parameters bind by name, so "@lngPK" must match the procedure's
                // own parameter name exactly.
                objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging on the primary key if the table has one. A caller passing a non-empty
                // table therefore gets the combined contents.
                rdtTaxCredit.Load(objSqlCommand.ExecuteReader());

                // The count covers every row in the table, including rows present before the call.
                // For example, a table already holding 3 rows with no match for vintPK does not
                // set false.
                if (rdtTaxCredit.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                // On an exception, the using block closes the connection instead.
                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                // Failures reach the caller as the rethrown exception rather than as a false
                // result.
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }
        
        /// <summary>
        /// Loads every tax credit row through spSelectAllTaxCredit, which takes no parameters. An
        /// empty table afterwards makes the method return false even though no error occurred.
        /// </summary>
        public bool SelectRows(
            ref DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelectAllTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;


                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                rdtTaxCredit.Load(objSqlCommand.ExecuteReader());

                if (rdtTaxCredit.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

        /// <summary>
        /// Deletes the row keyed by vintPK through spDelete1TaxCredit and reports whether the
        /// database counted any affected rows.
        /// </summary>
        public bool DeleteRow(
            int vintPK)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";
            int intAffectedRows = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDelete1TaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;

                objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                // ExecuteNonQuery returns the row count the procedure reports. If the procedure
                // suppresses row counts it returns -1 instead, which is not 0, so the method
                // reports true.
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                // Zero means no row had that key. For example, deleting key 42 twice returns true,
                // then false, provided the procedure reports its counts.
                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }
        
        /// <summary>
        /// Removes all tax credit rows through spDeleteAllTaxCredit. On an already empty table the
        /// count is 0 and the method returns false.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";
            int intAffectedRows = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDeleteAllTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;


                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

        /// <summary>
        /// Inserts vdrTaxCredit through spInsertTaxCredit on its own connection and passes the new
        /// key back in rintPKRowJustInserted. The return value is the GetConnectionString result,
        /// since there is no row-count check, and failures surface as exceptions.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditRow vdrTaxCredit,
			ref int rintPKRowJustInserted)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

			clsDALTaxCreditParameter objClsDALTaxCreditParameter = new clsDALTaxCreditParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;
                // Parameters must be on the command before it executes. The Insert value tells
                // SetParameter which parameter set the insert procedure expects.
                objClsDALTaxCreditParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTaxCredit, 
					clsEnum.enmSQLOperation.Insert);


                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();

                // ExecuteScalar yields the first column of the first row the procedure selects,
                // and the cast needs that value to be a boxed int. No row, a NULL, or a decimal
                // (such as an uncast SCOPE_IDENTITY()) throws here and leaves
                // rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
                
                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }
        
        /// <summary>
        /// Runs spInsertTaxCredit on rcnn inside rtrn and never opens, closes, commits or rolls
        /// back either one; all of that stays with the caller. rcnn must already be open and rtrn
        /// must have been begun on it. The method returns true unless an exception is thrown.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditRow vdrTaxCredit,
			ref int rintPKRowJustInserted,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            string strStoredProcedure = "";

			clsDALTaxCreditParameter objClsDALTaxCreditParameter = new clsDALTaxCreditParameter();

            try
            {
                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;
                objClsDALTaxCreditParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTaxCredit, 
					clsEnum.enmSQLOperation.Insert);


                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless Transaction is set to that transaction, so both assignments
                // are required.
                objSqlCommand.Connection = rcnn;
                objSqlCommand.Transaction = rtrn;

                // The new row and its key are visible only inside rtrn until the caller commits. A
                // rollback removes the row, and the returned key then matches nothing.
                rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

        /// <summary>
        /// Updates the stored row matching vdrTaxCredit through spUpdateTaxCredit on its own
        /// connection. It returns false when no row was affected, for example when no stored row
        /// matches.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditRow vdrTaxCredit)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            
            clsDALTaxCreditParameter objClsDALTaxCreditParameter = new clsDALTaxCreditParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;
                // Update makes SetParameter build the update parameter set. In
                // clsDALTempPayslipPensionsParameter, which follows the same pattern, that set
                // adds @lngPK, which Insert leaves out.
                objClsDALTaxCreditParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTaxCredit, 
					clsEnum.enmSQLOperation.Update);

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

        /// <summary>
        /// Same update as the overload above, but on the caller's rcnn and rtrn. A zero count
        /// returns false without touching rtrn, so the caller decides whether to commit or roll
        /// back.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditRow vdrTaxCredit,            
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            
            int intAffectedRows = 0;
            
            clsDALTaxCreditParameter objClsDALTaxCreditParameter = 
				new clsDALTaxCreditParameter();

            try
            {
                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateTaxCredit";
                objSqlCommand.CommandText = strStoredProcedure;
                objClsDALTaxCreditParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTaxCredit,
					clsEnum.enmSQLOperation.Update);

                objSqlCommand.Connection = rcnn;
                objSqlCommand.Transaction = rtrn;
                
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

		/// <summary>
		/// Loads every tax credit row whose employee key equals vintFK through
		/// spSelectByFKForTaxCreditByEmployee. An employee with no credits leaves the table empty,
		/// and the method reports false rather than an error.
		/// </summary>
		public bool SelectByFKEmployee(
            int vintFK,
            ref DORVAVO.Datasets.Standard.dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelectByFKForTaxCreditByEmployee";
                objSqlCommand.CommandText = strStoredProcedure;

                objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                rdtTaxCredit.Load(objSqlCommand.ExecuteReader());

                if (rdtTaxCredit.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

		/// <summary>
		/// Deletes every tax credit row for employee vintFK through
		/// spDeleteByFKForTaxCreditByEmployee. For example, an employee with 2 credits gives a
		/// count of 2 and true; an employee with none gives 0 and false.
		/// </summary>
		public bool DeleteByFKEmployee(
            int vintFK)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";
            int intAffectedRows = 0;

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection objSqlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDeleteByFKForTaxCreditByEmployee";
                objSqlCommand.CommandText = strStoredProcedure;

                objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw (exc);
            }

            return blnAns;
        }

    }
}
