/*
 * Wraps the NestTransaction stored procedures behind one data-access class. Each public method
 * builds a stored-procedure command, binds its integer, enum or date parameters by name, runs it
 * and reports the outcome as a bool. Read methods fill a caller-supplied typed table with
 * DataTable.Load and return true only when the connection-string lookup succeeded and the table
 * ends up holding at least one row; delete and update methods return false when the reported row
 * count is zero. Most methods open and close their own connection through clsConnection, while the
 * Insert and Update overloads taking a connection and transaction run inside one the caller has
 * already opened and later commits or rolls back. Every exception is rethrown to the caller, never
 * turned into a false return.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Pensions.Enums;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields, so one instance can serve any number of calls; each call creates its own
    /// command and, outside the transaction overloads, its own connection.
    /// </summary>
    public class clsDALNestTransaction
    {
        // This procedure must be used to view a Row of the Table
        public bool SelectRow(Int32 vintPK,
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            // Provisional result; the connection-string lookup below overwrites it, and only the
            // empty-table check can lower it afterwards.
            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The connection string comes back through the ref argument and the lookup's bool
                // becomes the result; the code goes on to open a connection whatever that bool is.
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                s_sql = "spSelect1NestTransaction";
                ocmd.CommandText = s_sql;
                // With CommandType.StoredProcedure parameters bind by name, so the name must match
                // the procedure's declared parameter exactly, while the order in which parameters
                // are added does not matter.
                ocmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                ocmd.Connection = oconn;
                oconn.Open();

                // DataTable.Load adds the reader's rows to whatever the table already holds,
                // merging rows that share a primary key with existing ones, so a table passed in
                // non-empty keeps its earlier rows.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                //  if datatable contains no row, return false
                if (rdtNestTransaction.Rows.Count == 0)
                {
                    // Rows.Count includes rows present before the call, so false means the table
                    // is still empty after loading, e.g. an empty table passed in with a key that
                    // matches nothing.
                    blnReturn = false;
                }

                oconn.Close();

            }
            catch (SqlException oexc)
            {
                // The flag is cleared, but the rethrow leaves the method, so the caller sees the
                // exception rather than a false return.
                blnReturn = false;
                throw oexc;
            }
            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }

            // True only when the lookup returned true and the table holds rows; false for a failed
            // lookup or an empty table.
            return blnReturn;
        }

        // This procedure must be used to view whole Rows of the Table
        public bool SelectRows(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {


            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";


            try
            {
                clsConnection clsConnection = new clsConnection();
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                // Sends no parameters, so every row the procedure returns is loaded into the
                // caller's table.
                s_sql = "spSelectAllNestTransaction";
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                rdtNestTransaction.Load(ocmd.ExecuteReader());

                // Same emptiness rule as SelectRow: an empty result loaded into an empty table
                // gives false, which signals no data, not an error.
                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnReturn = false;

                }


                oconn.Close();


            }

            catch (SqlException oexc)
            {
                // Errors always propagate; false from this method means only an empty table or a
                // failed lookup.
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;

        }

        //This procedure can be used to delete a Row on the Table.
        public bool DeleteRow(int vintPK)
        {

            bool blnReturn = true;
            string s_con = "";
            string s_sql = "";
            int i_ret;


            try
            {
                clsConnection clsConnection = new clsConnection();
                // A false lookup result is kept as the return value unless the delete below
                // reports zero rows.
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                s_sql = "spDelete1NestTransaction";
                ocmd.CommandText = s_sql;
                // Uses the same @lngPK name as SelectRow, so the key a caller read with SelectRow
                // can be passed here unchanged.
                ocmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;


                ocmd.Connection = oconn;

                oconn.Open();

                // ExecuteNonQuery returns the row count the procedure reports; if the procedure
                // suppresses counts, ADO.NET returns -1, which leaves the result true.
                i_ret = ocmd.ExecuteNonQuery();

                // When counts are reported, deleting key 42 twice gives true and then false, since
                // the second call affects no row.
                if (i_ret == 0)
                {
                    blnReturn = false;
                }

                oconn.Close();


            }


            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }

            return blnReturn;
        }
        //This procedure can be used to delete the whole Rows on the Table.
        public bool DeleteRows()
        {

            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";
            int i_ret;


            try
            {
                clsConnection clsConnection = new clsConnection();
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                // No key is sent, so which rows are removed is decided by the procedure alone.
                s_sql = "spDeleteAllNestTransaction";
                ocmd.CommandText = s_sql;


                ocmd.Connection = oconn;

                oconn.Open();
                i_ret = ocmd.ExecuteNonQuery();

                // With counts reported, running this on an already empty table gives zero and so
                // false; errors throw instead.
                if (i_ret == 0)
                {
                    blnReturn = false;
                }

                oconn.Close();

            }


            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }

            // Carries the lookup result unless the count check lowered it.
            return blnReturn;
        }

        // This procedure can be used to Insert a Row on the Table.
        public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref int rintPKRowJustInserted)
        {


            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";

            // Fills the command's parameters from the typed row, so the column-to-parameter
            // mapping lives in one place shared by the insert and update methods.
            clsDALNestTransactionParameter clsDALNestTransactionParameter = new clsDALNestTransactionParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();	
                // Only this lookup can make the result false; the insert's own outcome is
                // signalled by the key it returns or by an exception.
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;



                s_sql = "spInsertNestTransaction";
                ocmd.CommandText = s_sql;

                // Passing Insert tells the shared helper which operation it is binding for; the
                // update methods pass Update to the same helper.
                clsDALNestTransactionParameter.SetParameter(ref ocmd,
                                                                            vdrNestTransaction,
                                                                            clsEnum.enmSQLOperation.Insert);



                ocmd.Connection = oconn;

                oconn.Open();

                // The new key is the first column of the first row the procedure returns; the
                // unboxing cast needs a boxed int, so a null result or another numeric type such
                // as decimal throws, and the handlers rethrow it.
                rintPKRowJustInserted = (int)ocmd.ExecuteScalar();

                oconn.Close();

            }


            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            // Returns the lookup's result; the new key reaches the caller only through
            // rintPKRowJustInserted, which stays unchanged if the call throws before the
            // assignment.
            return blnReturn;

        }

        /// <summary>
        /// Runs the same insert on a connection and transaction owned by the caller, who must have
        /// opened rcnn and begun rtrn on it. This method neither opens, closes, commits nor rolls
        /// back, so several inserts and updates can be grouped into one unit.
        /// </summary>
        public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction,
                                              ref int rintPKRowJustInserted,
                                              ref SqlConnection rcnn,
                                              ref SqlTransaction rtrn)
        {


            // With no connection-string lookup nothing lowers this flag, so the method returns
            // true whenever it returns at all.
            bool blnReturn = true;
            string s_sql = "";
            clsDALNestTransactionParameter clsDALNestTransactionParameter = new clsDALNestTransactionParameter();

            try
            {
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                s_sql = "spInsertNestTransaction";
                ocmd.CommandText = s_sql;

                clsDALNestTransactionParameter.SetParameter(ref ocmd,
                                                             vdrNestTransaction,
                                                             clsEnum.enmSQLOperation.Insert);
                ocmd.Connection = rcnn;
                // SqlClient requires a command's Transaction to be set whenever its connection has
                // a pending local transaction; without this line ExecuteScalar throws.
                ocmd.Transaction = rtrn;

                // Same int-cast rule as the other insert; an exception here leaves rtrn pending
                // for the caller to roll back.
                rintPKRowJustInserted = (int)ocmd.ExecuteScalar();

            }


            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;

        }

        // This procedure can be used to Update a Row on the Table.
        public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction)
        {


            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";
            int i_ret;

            // The same parameter helper as the inserts, used here in update mode.
            clsDALNestTransactionParameter clsDALNestTransactionParameter = new clsDALNestTransactionParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();	
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;


                s_sql = "spUpdateNestTransaction";
                ocmd.CommandText = s_sql;



                // Passing Update tells the helper it is binding for an update; this method takes
                // no separate key argument, so everything the procedure receives comes from the
                // row.
                clsDALNestTransactionParameter.SetParameter(ref ocmd,
                                                                vdrNestTransaction,
                                                                clsEnum.enmSQLOperation.Update);


                ocmd.Connection = oconn;

                oconn.Open();

                // As with the deletes, a procedure that suppresses counts makes this -1, which
                // leaves the result true.
                i_ret = ocmd.ExecuteNonQuery();

                if (i_ret == 0)
                {
                    // A reported count of zero means the procedure changed nothing, and the method
                    // answers false without raising an error.
                    blnReturn = false;
                }

                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;
        }

        /// <summary>
        /// Uses a caller-owned connection and transaction, as the transactional InsertRow does;
        /// unlike that overload it can return false, when the procedure reports zero rows affected.
        /// </summary>
        public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction,
                                                ref SqlConnection rcnn,
                                                ref SqlTransaction rtrn)
        {

            bool blnReturn = true;
            string s_sql = "";
            int i_ret;
            clsDALNestTransactionParameter clsDALNestTransactionParameter = new clsDALNestTransactionParameter();

            try
            {
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                s_sql = "spUpdateNestTransaction";
                ocmd.CommandText = s_sql;

                clsDALNestTransactionParameter.SetParameter(ref ocmd,
                                                                 vdrNestTransaction,
                                                                 clsEnum.enmSQLOperation.Update);
                ocmd.Connection = rcnn;
                // Required because rcnn carries a pending transaction; the caller decides whether
                // rtrn commits or rolls back after a false result.
                ocmd.Transaction = rtrn;

                i_ret = ocmd.ExecuteNonQuery();

                if (i_ret == 0)
                {
                    // Only the row count can lower the flag here, since there is no
                    // connection-string lookup to fail.
                    blnReturn = false;
                }

            }

            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;
        }

        // This function can be used to select Row by a FK
        public bool SelectByFKCompany(Int32 vintFK,
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            string s_sql = "";
            string s_con = "";


            try
            {
                clsConnection clsConnection = new clsConnection();
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                s_sql = "spSelectByFKForNestTransactionByCompany";
                ocmd.CommandText = s_sql;

                // Every row the procedure returns for this value is loaded, so a single call can
                // add several rows to the table.
                ocmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                ocmd.Connection = oconn;
                oconn.Open();

                rdtNestTransaction.Load(ocmd.ExecuteReader());

                // A company value that matches nothing leaves an empty table passed in still
                // empty, and the method returns false.
                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;
        }

        //This procedure can be used to delete Rows by FK.
        public bool DeleteByFKCompany(Int32 vintFK)
        {


            bool blnReturn = true;
            string s_con = "";
            string s_sql = "";
            int i_ret;


            try
            {
                clsConnection clsConnection = new clsConnection();
                blnReturn = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                s_sql = "spDeleteByFKForNestTransactionByCompany";
                ocmd.CommandText = s_sql;
                // Uses the same @lngFK name as SelectByFKCompany, so the two can be called with
                // the same company value.
                ocmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                ocmd.Connection = oconn;
                oconn.Open();
                i_ret = ocmd.ExecuteNonQuery();

                // False here means no rows were reported removed, never an error, since errors
                // throw.
                if (i_ret == 0)
                {
                    blnReturn = false;
                }

                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnReturn = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnReturn = false;
                throw oe;
            }


            return blnReturn;
        }



        /// <summary>
        /// Returns rows by the specified NEST transaction status
        /// </summary>
        /// <param name="rdtNestTransaction"></param>
        /// <param name="vlngFKCompany"></param>
        /// <param name="vlngenmStatus"></param>
        /// <returns></returns>
        public bool SelectRowsNESTTransactionByStatus(ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNestTransaction,
                                                      int vlngFKCompany,
                                                      int vlngenmStatus)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                // Parameters are added before CommandText is set; the order is immaterial because
                // nothing runs until ExecuteReader.
                ocmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // The status arrives as a plain int, unlike the enum-typed methods below, so any
                // integer is sent as given.
                ocmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vlngenmStatus;

                s_sql = "spxSelectNESTTransactionByStatusAndCompany";                
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                // Loads into the by-status result table rather than the plain NestTransaction
                // table, so callers must pass that typed table.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;
                }
                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }


            return blnRet;

        }

        /// <summary>
        /// Returns ALL rows by the specified NEST transaction status
        /// </summary>
        /// <param name="rdtNestTransaction"></param>        
        /// <param name="vlngenmStatus"></param>
        /// <returns></returns>
        public bool SelectRowsNESTTransactionByStatus(ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNestTransaction,                                                      
                                                      int vlngenmStatus)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;
                
                // Only the status is sent, so the result is not limited to one company; it calls a
                // different procedure from the company-scoped overload above.
                ocmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vlngenmStatus;

                s_sql = "spxSelectNESTTransactionByStatus";
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                // Same empty-table rule: false when no row matches the status and the table passed
                // in was empty.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;
                }
                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }


            return blnRet;

        }


        /// <summary>
        /// Returns the NEST transaction with the specified Acknowledgement ID
        /// </summary>
        /// <param name="vintAcknowledgementID"></param>
        /// <param name="rdtNestTransaction"></param>
        /// <returns></returns>
        public bool SelectByAcknowledgementID(int vintAcknowledgementID,
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                s_sql = "spxSelectNestTransactionByAcknowledgementID";
                ocmd.CommandText = s_sql;

                // The acknowledgement ID is bound as a plain int under its own name; an ID that
                // matches nothing leaves an empty table and a false result.
                ocmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vintAcknowledgementID;

                ocmd.Connection = oconn;
                oconn.Open();

                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;

                }


                oconn.Close();


            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }


            return blnRet;
        }

        /// <summary>
        /// Returns the successful NEST transaction details for a given tax period and payframequency
        /// </summary>
        /// <param name="vintPKCompany"></param>
        /// <param name="vintTaxPeriod"></param>
        /// <param name="vlngFKLUPayFrequency"></param>
        /// <param name="rdtNestTransaction"></param>
        /// <returns></returns>
        public bool SelectByTaxPeriod(int vintPKCompany,
                                      int vintTaxPeriod,
                                      int vlngFKLUPayFrequency,
                                      ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction
                                      )
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                s_sql = "spxSelectNESTTransactionSuccessfulByTaxPeriod";
                ocmd.CommandText = s_sql;

                // Added in a different order from the method's arguments; binding is by name, so
                // period, company and pay frequency still reach the right procedure parameters.
                // The argument vintPKCompany is sent as @lngFKCompany.
                ocmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vintTaxPeriod;
                ocmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vintPKCompany;
                ocmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vlngFKLUPayFrequency;

                ocmd.Connection = oconn;
                oconn.Open();

                // Rows are appended to the caller's table, so calling this for two tax periods
                // with the same table accumulates both results.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;

                }


                oconn.Close();


            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }


            return blnRet;

        }


        /// <summary>
        /// Returns ALL Nest transactions which are for the specified company, submission type and status
        /// </summary>
        /// <param name="rdtNestTransaction"></param>
        /// <returns></returns>
        public bool SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatus(
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction,
            int vlngFKCompany,
            NESTSubmissionType vintSubmissionType,
            NESTSubmissionStatus vintSubmissionStatus)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                ocmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // The enums are cast to their integer values to match SqlDbType.Int; a cast does
                // not check range, so an enum value with no named member is sent as its number.
                ocmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = (int)vintSubmissionType;
                ocmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = (int)vintSubmissionStatus;

                s_sql = "spxSelectNESTTransactionByCompanyAndSubmissionTypeAndStatus";
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                // The result goes into the plain NestTransaction table, unlike the by-status
                // queries, which use their own result table.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;
                }
                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }


            return blnRet;

        }

        /// <summary>
        /// Returns ALL Nest transactions which are for the specified company, submission type, status and dateCreated
        /// </summary>
        /// <param name="rdtNestTransaction"></param>
        /// <returns></returns>
        public bool SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated(
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction,
            int vlngFKCompany,
            NESTSubmissionType vintSubmissionType,
            NESTSubmissionStatus vintSubmissionStatus,
            DateTime vdtmDateCreated)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                ocmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                ocmd.Parameters.Add("@lngenmSubmissionType", SqlDbType.Int).Value = (int)vintSubmissionType;
                ocmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = (int)vintSubmissionStatus;
                // Sent as SqlDbType.DateTime, so a value outside SQL Server's datetime range, such
                // as DateTime.MinValue, fails when the command runs; how the date is compared with
                // creation times is decided by the procedure.
                ocmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdtmDateCreated;

                s_sql = "spxSelectNESTTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated";
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                // As elsewhere, false after loading means the table is empty, not that the query
                // failed.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;
                }
                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }

            return blnRet;

        }

        /// <summary>
        /// Returns ALL Nest transactions which are for the specified submissiontype and status
        /// </summary>
        /// <param name="rdtNestTransaction"></param>
        /// <returns></returns>
        public bool SelectRowsNestTransactionByStatusAndType(
            ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction,                        
            NESTSubmissionType vintSubmissionType,
            NESTSubmissionStatus vintSubmissionStatus)
        {
            bool blnRet = true;
            string s_sql = "";
            string s_con = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRet = clsConnection.GetConnectionString(ref s_con);

                SqlConnection oconn = new SqlConnection(s_con);
                SqlCommand ocmd = new SqlCommand();
                ocmd.CommandType = CommandType.StoredProcedure;

                // This procedure's type parameter is named @lngenmType, not @lngenmSubmissionType
                // as in the company-scoped queries; the name must match the procedure exactly.
                ocmd.Parameters.Add("@lngenmType", SqlDbType.Int).Value = (int)vintSubmissionType;
                ocmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = (int)vintSubmissionStatus;

                s_sql = "spxSelectNESTTransactionByStatusAndType";
                ocmd.CommandText = s_sql;

                ocmd.Connection = oconn;
                oconn.Open();

                // No company is sent, so the rows can come from any company.
                rdtNestTransaction.Load(ocmd.ExecuteReader());

                if (rdtNestTransaction.Rows.Count == 0)
                {
                    blnRet = false;
                }
                oconn.Close();

            }

            catch (SqlException oexc)
            {
                blnRet = false;
                throw oexc;
            }

            catch (Exception oe)
            {
                blnRet = false;
                throw oe;
            }

            // True only when the lookup succeeded and the table holds rows after loading.
            return blnRet;

        }
        
    }
}
