/*
 * Reads and writes Division rows through stored procedures and reports each outcome as a Boolean.
 * Each method without connection parameters gets a connection string from clsConnection, opens its
 * own SqlConnection inside a using block, runs one procedure and closes the connection. The two
 * overloads that take a connection and a transaction run on the caller's connection instead, so
 * several writes can commit or roll back together. Select methods load the reader into a
 * caller-supplied typed table passed by ref and return false when that table ends up empty, while
 * delete and update methods return false when no row was affected. Every caught exception is
 * rethrown rather than turned into a return value.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// The class declares no fields, so an instance carries no state between calls and the methods
    /// can be called independently and in any order.
    /// </summary>
    public class clsDALDivision
    {
        /// <summary>
        /// Loads the Division whose key is vintPK through spSelect1Division; for example, a key
        /// matching one row adds that row to rdtDivision and returns true, while a key with no
        /// match adds nothing and returns false.
        /// </summary>
        public Boolean SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            // Starts true so that only an empty result or a false report from GetConnectionString
            // can make the method return false; a thrown error never reaches the return statement.
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                // The connection string comes back through the ref argument, and whatever this
                // call returns becomes the method's result unless the load below finds no rows.
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                // The using block disposes the connection even when ExecuteReader or Load throws,
                // so an exception does not leave it open; the explicit Close below covers only the
                // normal path.
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spSelect1Division";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                // The key is sent as a typed Int parameter named @lngPK, which must match the
                // procedure's parameter name; the value travels as a parameter and is not spliced
                // into SQL text.
                lcmmdCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                // DataTable.Load merges the reader's rows into rdtDivision and keeps rows it
                // already held, so the count test below sees old and new rows together; pass an
                // empty table when the flag must reflect this query alone.
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                // Zero rows is reported as false rather than as an exception, so callers must
                // check the return value to tell "not found" apart from success.
                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                // Callers never receive false from a database failure: the exception propagates
                // after this assignment and the return statement is not reached.
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                DataRow[] ldrError;
		        ldrError = rdtDivision.GetErrors();
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Loads every Division through spSelectAllDivision with no parameters; false here means
        /// the table is empty after the load, not that the call failed.
        /// </summary>
        public Boolean SelectRows(ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spSelectAllDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                DataRow[] ldrError;
                ldrError = rdtDivision.GetErrors();
                lblnSuccess = false;
                throw (lexError);
            }
            return lblnSuccess;
        }

        public Boolean SelectByWPKPortalDivision(int vlngWPK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spSelectByWPKForDivisionByPortalDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = vlngWPK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                DataRow[] ldrError;
                ldrError = rdtDivision.GetErrors();
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Deletes the Division keyed by vintPK through spDelete1Division and reports whether the
        /// server counted any affected rows.
        /// </summary>
        public Boolean DeleteRow(int vintPK)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spDelete1Division";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                // ExecuteNonQuery returns the server's count of affected rows, or -1 when the
                // procedure suppresses row counts; -1 is not 0, so in that case the flag stays
                // true whatever was deleted.
                lintRowsAffected = lcmmdCommand.ExecuteNonQuery();

                // For example, deleting an existing key 42 gives a count of 1 and returns true;
                // deleting 42 again gives 0 and returns false.
                if (lintRowsAffected == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Runs spDeleteAllDivision with no arguments under the same row-count rule, so a count of
        /// 0, as when nothing was left to delete, returns false.
        /// </summary>
        public Boolean DeleteRows()
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spDeleteAllDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                lintRowsAffected = lcmmdCommand.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Inserts vdrDivision on a connection of its own and hands back the new key through
        /// rintPKRowJustInserted; the row's column values reach the procedure through
        /// clsDALDivisionParameter.
        /// </summary>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            clsDALDivisionParameter lclsDALParameters = new clsDALDivisionParameter();
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spInsertDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                // The command is passed by ref together with the Insert operation value; its
                // parameters must be in place before it executes, which is why this call comes
                // before ExecuteScalar.
                lclsDALParameters.SetParameter(ref lcmmdCommand, vdrDivision, clsEnum.enmSQLOperation.Insert);
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                // ExecuteScalar reads the first column of the first row the procedure returns, and
                // the cast unboxes it to int; no row, a DBNull or a value of any other numeric
                // type makes the cast throw, which the catch below rethrows, and
                // rintPKRowJustInserted is then left as it was.
                rintPKRowJustInserted = (int)lcmmdCommand.ExecuteScalar();
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException); //must preserve SQL error for transaction
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError); //must preserve error for transaction
            }

            // No row count is checked on insert, so the result depends only on GetConnectionString
            // and on nothing having thrown.
            return lblnSuccess;
        }

        /// <summary>
        /// Runs spInsertDivision on the caller's rcnn inside rtrn and neither opens, closes nor
        /// commits anything, so the caller must open rcnn and begin rtrn on it first, then commit
        /// or roll back after all related writes.
        /// </summary>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            clsDALDivisionParameter lclsDALParameters = new clsDALDivisionParameter();
            try
            {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spInsertDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lclsDALParameters.SetParameter(ref lcmmdCommand, vdrDivision, clsEnum.enmSQLOperation.Insert);
                // Not wrapped in a using block, because the connection belongs to the caller and
                // must stay open for the rest of the transaction.
                lcmmdCommand.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command carries that transaction, so this assignment is
                // required and rtrn must belong to rcnn.
                lcmmdCommand.Transaction = rtrn;
                // The same int cast rule as the other InsertRow applies; nothing here rolls rtrn
                // back after a throw, so the caller's handler decides what happens to the
                // transaction.
                rintPKRowJustInserted = (int)lcmmdCommand.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException); //must preserve SQL error for transaction
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError); //must preserve error for transaction
            }

            // Because this overload skips the connection-string step, it returns true whenever no
            // exception was thrown.
            return lblnSuccess;
        }

        /// <summary>
        /// Updates vdrDivision through spUpdateDivision on its own connection and returns false
        /// when the server reports 0 affected rows.
        /// </summary>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;
            clsDALDivisionParameter lclsDALParameters = new clsDALDivisionParameter();
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spUpdateDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                // Uses the same SetParameter call as InsertRow but with the Update operation
                // value; the parameters it adds must match what spUpdateDivision expects.
                lclsDALParameters.SetParameter(ref lcmmdCommand, vdrDivision, clsEnum.enmSQLOperation.Update);
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                // As with the deletes, a -1 count from a procedure that suppresses row counts
                // keeps the flag true.
                lintRowsAffected = lcmmdCommand.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Runs the update on the caller's rcnn and rtrn with the same rule that zero affected rows
        /// gives false; the connection stays open and the transaction uncommitted for the caller.
        /// </summary>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            int lintRowsAffected = 0;
            clsDALDivisionParameter lclsDALParameters = new clsDALDivisionParameter();
            try
            {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spUpdateDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lclsDALParameters.SetParameter(ref lcmmdCommand, vdrDivision, clsEnum.enmSQLOperation.Update);
                lcmmdCommand.Connection = rcnn;
                lcmmdCommand.Transaction = rtrn;
                lintRowsAffected = lcmmdCommand.ExecuteNonQuery();

                // A false result undoes nothing inside rtrn; the caller decides whether zero
                // affected rows should roll the transaction back.
                if (lintRowsAffected == 0)
                {
                    lblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                lblnSuccess = false;
                throw; //must preserve SQL error for transaction
            }
            catch (System.Exception)
            {
                lblnSuccess = false;
                throw; //must preserve error for transaction
            }

            return lblnSuccess;
        }

        public Boolean SelectByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spSelectByFKForDivisionByCompany";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                DataRow[] ldrError;
		        ldrError = rdtDivision.GetErrors();
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Deletes every Division matched by vintFK through spDeleteByFKForDivisionByCompany; any
        /// positive count returns true, so deleting five rows and deleting one look the same to the
        /// caller.
        /// </summary>
        public Boolean DeleteByFKCompany(int vintFK)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            int lintRowsAffected = 0;
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spDeleteByFKForDivisionByCompany";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                lintRowsAffected = lcmmdCommand.ExecuteNonQuery();

                if (lintRowsAffected == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        public Boolean SelectByWPKDivision(int vlngWPK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spSelectByWPKForDivisionByDivision";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = vlngWPK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                DataRow[] ldrError;
                ldrError = rdtDivision.GetErrors();
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        /// <summary>
        /// Loads the key-field view into a vwDivisionKeyFieldsDataTable, choosing one of two
        /// parameterless procedures by enmOrder.
        /// </summary>
        public Boolean SelectRowsForKeyFields(ref DORVAVO.Datasets.Standard.dstDivisionKeyFields.vwDivisionKeyFieldsDataTable rdtDivision, clsEnum.enmDivisionKeyFieldsOrder enmOrder)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                // PrimaryKey selects spxDivisionKeyFieldsOrderByPK and DivisionName selects
                // spxDivisionKeyFieldsOrderByDivision; any other value leaves the name empty, and
                // executing a command with empty CommandText throws, which the general catch
                // rethrows.
                switch (enmOrder)
                {
                    case clsEnum.enmDivisionKeyFieldsOrder.PrimaryKey:
                        lstrSQLStoredProcName = "spxDivisionKeyFieldsOrderByPK";
                        break;
                    case clsEnum.enmDivisionKeyFieldsOrder.DivisionName:
                        lstrSQLStoredProcName = "spxDivisionKeyFieldsOrderByDivision";
                        break;
                }

                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                // The merge behaviour of Load applies to this view table as well, so rows already
                // in rdtDivision count toward the result.
                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }

        public Boolean SelectNoneByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool lblnSuccess = true;
            string lstrSQLStoredProcName = "";
            string lstrConnectionString = "";
            try
            {
                clsConnection lclsConnection = new clsConnection();
                lblnSuccess = lclsConnection.GetConnectionString(ref lstrConnectionString);
                using (SqlConnection lcnnConnection = new SqlConnection(lstrConnectionString))
                {
                SqlCommand lcmmdCommand = new SqlCommand();

                lcmmdCommand.CommandType = System.Data.CommandType.StoredProcedure;
                lstrSQLStoredProcName = "spxSelectDivisionNoneByFKCompany";
                lcmmdCommand.CommandText = lstrSQLStoredProcName;

                lcmmdCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                lcmmdCommand.Connection = lcnnConnection;
                lcnnConnection.Open();
                rdtDivision.Load(lcmmdCommand.ExecuteReader());

                if (rdtDivision.Rows.Count == 0)
                {
                    lblnSuccess = false;
                }
                lcnnConnection.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException lstrSQLException)
            {
                lblnSuccess = false;
                throw (lstrSQLException);
            }
            catch (System.Exception lexError)
            {
                lblnSuccess = false;
                throw (lexError);
            }

            return lblnSuccess;
        }
    

        /// <summary>
        /// Selects the rows whose lngenmPortalStatus equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            // Plays the same role as lblnSuccess in the other methods: it takes the
            // GetConnectionString result and is lowered to false when the load leaves the table
            // empty.
            bool blnRowFound = true;
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnRowFound = objConnection.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForDivisionByPortalStatus";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtDivision.Load(cmd.ExecuteReader());
                if (rdtDivision.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
                }
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                // Both catch blocks rethrow the caught exception object, so the caller receives
                // the same SqlException or other exception type that the load raised.
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
}
}
