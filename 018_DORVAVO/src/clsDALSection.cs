/*
 * Reads and writes Section rows through SQL Server stored procedures, and each method builds its
 * own SqlCommand with CommandType.StoredProcedure and returns a bool. Methods without a connection
 * argument get a connection string from clsConnection, open a connection inside a using block and
 * close it before returning. The InsertRow and UpdateRow overloads that take a connection and a
 * transaction run on the caller's open connection, and they leave commit, rollback and closing to
 * the caller. Insert and update parameters come from clsDALSectionParameter.SetParameter, chosen
 * by the enmSQLOperation value. Exceptions are caught and rethrown, so a false return only means
 * an empty result, zero affected rows or a false connection-string lookup.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstSection;
using static DORVAVO.Datasets.Extended.dstxSectionKeyFields;
using static DORVAVO.Datasets.Standard.dstCompany;

namespace DORVAVO
{
    /// <summary>
    /// The class holds no fields, so calls share no state and one instance can serve any number of
    /// calls in any order.
    /// </summary>
    public class clsDALSection
    {
        /// <summary>
        /// Loads the Section row keyed by vintPK into the caller's table, which is filled in place.
        /// The method returns false when that table holds no rows afterwards.
        /// </summary>
        public bool SelectRow(int vintPK, ref tblSectionDataTable rdtSection)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // A false from GetConnectionString does not stop the method: the command still
                // runs. Later steps only ever set blnSuccess to false, so that false reaches the
                // return value.
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spSelect1Section";
                // Stored-procedure parameters bind by name, so this exact name, with the key sent
                // as SQL int, is what the procedure receives.
                objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                // DataTable.Load adds the reader's rows to what the table already holds and merges
                // rows by primary key. The count below therefore includes rows present before the
                // call, so pass an empty table if the check should reflect this query alone.
                rdtSection.Load(objSQLCommand.ExecuteReader());
                if (rdtSection.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                // Close runs on the success path; on an exception the using block disposes the
                // connection.
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                // Both catch blocks rethrow, so on this path the caller sees the exception and no
                // false is returned.
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table with every row that spSelectAllSection returns. A false return
        /// means the table is empty afterwards, which callers must tell apart from an error,
        /// because errors are rethrown.
        /// </summary>
        public bool SelectRows(ref tblSectionDataTable rdtSection)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spSelectAllSection";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                rdtSection.Load(objSQLCommand.ExecuteReader());
                if (rdtSection.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the Section row keyed by vintPK. If zero rows are affected, for example because
        /// no row has that key, the method returns false instead of throwing.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spDelete1Section";
                objSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                // ExecuteNonQuery returns the number of affected rows, or -1 when the procedure
                // sets NOCOUNT ON. Only exactly 0 is treated as failure here.
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if(intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Removes all Section rows through spDeleteAllSection. On an already empty table zero rows
        /// are affected, so the method returns false even though the procedure ran.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spDeleteAllSection";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Inserts one Section row on a connection of its own and passes the new key back through
        /// rintPKRowJustInserted. The bool reflects only the connection-string lookup, because no
        /// row count is checked.
        /// </summary>
        public bool InsertRow(tblSectionRow vdrSection, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            clsDALSectionParameter objDALSectionParameter = new clsDALSectionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertSection";
                // SetParameter adds the Insert parameters to the command, which is passed by ref.
                // It must run before ExecuteScalar so the command carries the values the procedure
                // needs.
                objDALSectionParameter.SetParameter(ref objSQLCommand, vdrSection, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                // ExecuteScalar yields the first column of the first row the procedure selects.
                // The cast needs that value to be a boxed int, so a null, a missing row or another
                // numeric type throws and leaves through the catch blocks.
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Performs the same insert as the other overload, but on the caller's already open
        /// connection inside the caller's transaction. This method never opens, closes, commits or
        /// rolls back, so several calls can share one transaction.
        /// </summary>
        public bool InsertRow(tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        { 
            bool blnSuccess = true;
            clsDALSectionParameter objDALSectionParameter = new clsDALSectionParameter();
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertSection";
                objDALSectionParameter.SetParameter(ref objSQLCommand, vdrSection, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = rcnn;
                // SqlClient throws if a command executes on a connection that has a pending local
                // transaction and the command's Transaction is not set, so the command is enlisted
                // here.
                objSQLCommand.Transaction = rtrn;
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates the Section row identified by the parameters that SetParameter builds for
        /// Update. Zero affected rows, such as for a key that matches no row, returns false.
        /// </summary>
        public bool UpdateRow(tblSectionRow vdrSection)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALSectionParameter objDALSectionParameter = new clsDALSectionParameter();
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateSection";
                objDALSectionParameter.SetParameter(ref objSQLCommand, vdrSection, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Performs the update on the caller's open connection and transaction. A false return for
        /// zero rows leaves the transaction open, and the caller decides whether to commit or roll
        /// back.
        /// </summary>
        public bool UpdateRow(tblSectionRow vdrSection, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            int intRowsAffected = 0;
            clsDALSectionParameter objDALSectionParameter = new clsDALSectionParameter();
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateSection";
                objDALSectionParameter.SetParameter(ref objSQLCommand, vdrSection, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = rcnn;
                objSQLCommand.Transaction = rtrn;
                intRowsAffected = objSQLCommand.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads rows of the key-field view table from the extended dataset instead of the full
        /// Section table. The same merge and empty-table rules as SelectRows apply.
        /// </summary>
        public bool SelectRowsForKeyFields(ref vwSectionKeyFieldsDataTable rdtSection)
        {
            bool blnSuccess = true;
            string strConnectionString = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                // The square brackets quote the procedure name as a SQL identifier and do not
                // change which procedure runs.
                objSQLCommand.CommandText = "[spxSelectSectionKeyFieldsOrderBySection]";
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                rdtSection.Load(objSQLCommand.ExecuteReader());
                if (rdtSection.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Passes the section key intPKSection to the procedure and hands back the first row it
        /// returns through rdrCompany. With no rows, rdrCompany keeps whatever the caller passed in
        /// and the method returns false.
        /// </summary>
        public bool SelectFirstCompanyInSectionOrderByCompanyName(int intPKSection, ref tblCompanyRow rdrCompany)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            // This is a local, freshly created table, so unlike the other select methods the row
            // count reflects this query only.
            tblCompanyDataTable dtCompany = new tblCompanyDataTable();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                using (SqlConnection objSQlConnection = new SqlConnection(strConnectionString))
                {

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = System.Data.CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spxSelectFirstCompanyInSectionOrderByCompanyName";
                // The section key is sent as @lngFK, not as @lngPK as in the other Section
                // lookups.
                objSQLCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = intPKSection;
                objSQLCommand.Connection = objSQlConnection;
                objSQlConnection.Open();
                dtCompany.Load(objSQLCommand.ExecuteReader());
                if (dtCompany.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                else
                {
                    // The typed indexer returns a tblCompanyRow that still belongs to the local
                    // dtCompany table, and the caller keeps that table reachable through the row.
                    rdrCompany = dtCompany[0];
                }
                objSQlConnection.Close();
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

    }
}
