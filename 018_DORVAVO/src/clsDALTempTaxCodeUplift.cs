/*
 * Runs stored procedures to read, insert, update and delete temp tax code uplift rows, filling a
 * typed dataset table on reads. Most methods get a connection string from clsConnection, build a
 * StoredProcedure SqlCommand, add parameters directly or through
 * clsDALTempTaxCodeUpliftParameter.SetParameter, execute it, and map the resulting count to a
 * bool. These methods create a plain SqlConnection and close it with an explicit Close once their
 * work finishes. The InsertRow and UpdateRow overloads taking rcnn and rtrn instead run on a
 * connection and transaction the caller opened and will finish.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    public class clsDALTempTaxCodeUplift : Object
    {

        /// <summary>
        /// Loads the row keyed by vintPK into rdtTempTaxCodeUplift through
        /// spSelect1TempTaxCodeUplift. It returns true only if GetConnectionString returned true
        /// and the table holds at least one row afterwards; errors are rethrown.
        /// </summary>
        public bool SelectRow(
            int vintPK,
            ref DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                // A false from GetConnectionString stays as the result, because nothing later sets
                // blnAns back to true.
                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelect1TempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;

                // "@lngPK" is matched by name against the procedure's parameter, so renaming
                // either side breaks the call.
                objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                // Load merges the reader's rows into the existing table contents, using the
                // primary key if one is defined, rather than clearing the table first.
                rdtTempTaxCodeUplift.Load(objSqlCommand.ExecuteReader());

                // The check sees all rows in the table, including any loaded earlier. A table
                // passed in with 2 rows and no match for vintPK still does not set false.
                if (rdtTempTaxCodeUplift.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                // Close runs only after Load and the count check have completed. With default
                // pooling it returns the connection to the pool.
                objSqlConnection.Close();
            }
            catch (SqlException exc)
            {
                // Callers learn of failures through the rethrown exception, not through a false
                // return.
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
        /// Loads every row through spSelectAllTempTaxCodeUplift with no parameters. An empty table
        /// afterwards yields false, with no error raised.
        /// </summary>
        public bool SelectRows(
            ref DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelectAllTempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;


                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                rdtTempTaxCodeUplift.Load(objSqlCommand.ExecuteReader());

                if (rdtTempTaxCodeUplift.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                objSqlConnection.Close();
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
        /// Deletes the row keyed by vintPK through spDelete1TempTaxCodeUplift and reports whether
        /// any row was affected.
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

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDelete1TempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;

                objSqlCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                // The affected count is whatever the procedure reports. If it suppresses counts,
                // ExecuteNonQuery gives -1, which is not 0, so the method reports true.
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                // With counts reported, a missing key gives 0 and false. For example, a second
                // delete of the same key returns false.
                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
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
        /// Clears the whole table through spDeleteAllTempTaxCodeUplift. An already empty table
        /// gives a count of 0 and a false result.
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

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDeleteAllTempTaxCodeUplift";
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
        /// Inserts vdrTempTaxCodeUplift through spInsertTempTaxCodeUplift and returns the generated
        /// key in rintPKRowJustInserted. The bool is only the GetConnectionString result, since no
        /// row count is checked.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift,
			ref int rintPKRowJustInserted)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

			clsDALTempTaxCodeUpliftParameter objClsDALTempTaxCodeUpliftParameter = new clsDALTempTaxCodeUpliftParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertTempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;
                // SetParameter must fill the command before it executes. Insert selects the insert
                // parameter set for spInsertTempTaxCodeUplift.
                objClsDALTempTaxCodeUpliftParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTempTaxCodeUplift, 
					clsEnum.enmSQLOperation.Insert);


                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();

                // The procedure must select the new key as the first column of its first row,
                // typed so that it unboxes to int. A missing row, a NULL or a decimal value throws
                // here, and the caller's variable keeps its old value.
                rintPKRowJustInserted = (int)objSqlCommand.ExecuteScalar();
                
                objSqlConnection.Close();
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
        /// Inserts on the caller's rcnn inside rtrn, without opening, closing, committing or
        /// rolling back anything. rcnn must be open and rtrn begun on it, and the method returns
        /// true unless it throws.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift,
			ref int rintPKRowJustInserted,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            string strStoredProcedure = "";

			clsDALTempTaxCodeUpliftParameter objClsDALTempTaxCodeUpliftParameter = new clsDALTempTaxCodeUpliftParameter();

            try
            {
                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertTempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;
                objClsDALTempTaxCodeUpliftParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTempTaxCodeUplift, 
					clsEnum.enmSQLOperation.Insert);


                // A connection with a pending local transaction only accepts commands whose
                // Transaction is set to that transaction, so both assignments go together.
                objSqlCommand.Connection = rcnn;
                objSqlCommand.Transaction = rtrn;

                // The key refers to a row that exists only inside rtrn until the caller commits.
                // After a rollback it matches nothing.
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
        /// Updates the stored row matching vdrTempTaxCodeUplift through spUpdateTempTaxCodeUplift.
        /// It returns false when the procedure reports zero affected rows.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            
            clsDALTempTaxCodeUpliftParameter objClsDALTempTaxCodeUpliftParameter = new clsDALTempTaxCodeUpliftParameter();

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateTempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;
                objClsDALTempTaxCodeUpliftParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTempTaxCodeUplift, 
					clsEnum.enmSQLOperation.Update);

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                // A count of -1 from a procedure that suppresses row counts is not 0, so it is
                // reported as true.
                intAffectedRows = objSqlCommand.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnAns = false;
                }

                objSqlConnection.Close();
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
        /// Runs spUpdateTempTaxCodeUplift on the caller's rcnn and rtrn. A zero count returns false
        /// but leaves the transaction open, so the caller chooses whether to commit.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift,            
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            
            int intAffectedRows = 0;
            
            clsDALTempTaxCodeUpliftParameter objClsDALTempTaxCodeUpliftParameter = 
				new clsDALTempTaxCodeUpliftParameter();

            try
            {
                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdateTempTaxCodeUplift";
                objSqlCommand.CommandText = strStoredProcedure;
                objClsDALTempTaxCodeUpliftParameter.SetParameter( 
					ref objSqlCommand, 
					vdrTempTaxCodeUplift,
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
		/// Loads every row whose company key equals vintFK through
		/// spSelectByFKForTempTaxCodeUpliftByCompany. A company with no rows gives false rather
		/// than an exception.
		/// </summary>
		public bool SelectByFKCompany(
            int vintFK,
            ref DORVAVO.Datasets.Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnAns = true;
            string strStoredProcedure = "";
            string strConnectionString = "";

            try
            {
                clsConnection objClsConnection = new clsConnection();

                blnAns = objClsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelectByFKForTempTaxCodeUpliftByCompany";
                objSqlCommand.CommandText = strStoredProcedure;

                // Here @lngFK carries the company key, not a key of the uplift table itself.
                objSqlCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSqlCommand.Connection = objSqlConnection;

                objSqlConnection.Open();
                
                rdtTempTaxCodeUplift.Load(objSqlCommand.ExecuteReader());

                if (rdtTempTaxCodeUplift.Rows.Count == 0)
                {
                    blnAns = false;
                }
                
                objSqlConnection.Close();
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
		/// Deletes every row for company vintFK through spDeleteByFKForTempTaxCodeUpliftByCompany.
		/// For example, a company with 5 rows gives a count of 5 and true; a company with none
		/// gives 0 and false.
		/// </summary>
		public bool DeleteByFKCompany(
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

                SqlConnection objSqlConnection = new SqlConnection(strConnectionString);

                SqlCommand objSqlCommand;

                objSqlCommand = new SqlCommand();
                objSqlCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDeleteByFKForTempTaxCodeUpliftByCompany";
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
