using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for location rows. Every call goes through a stored procedure. A false return
    /// means the call ran but found or changed no rows. Database and other errors are not turned
    /// into false; they reach the caller as exceptions, so callers must handle both outcomes.
    /// </summary>
    public class clsDALLocation
    {
        #region Select Datasets

        /// <summary>
        /// NoneByFKCompany method for the Location Data Access layer.
        /// </summary>
        /// <param name="vintFK">
        /// This integer parameter accepts the System generated unique number, the PK of the Company table.
        /// </param>
        /// <param name="rdtLocation">
        /// This tblLocation parameter is a typed datatable that has the structure of the Location physical entity (table).
        /// This datatable will be populated by the NoneByFKCompany method.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed,
        /// The datatable that is passed-in is updated and can be used by the caller.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool SelectNoneByFKCompany(
            int vintFK,
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            // Starts true and only becomes false when the query returns no rows in the table, or
            // when an exception is about to be rethrown.
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                // The connection string is read again on every call; each method opens and closes
                // its own connection unless it is one of the transaction overloads.
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);
                
                // The connection is created here but not opened until the command is fully built,
                // so it is held open only while the procedure runs.
                SqlConnection cnn = new SqlConnection(strSQLConnection);

                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                // The procedure name must match the database exactly, because
                // CommandType.StoredProcedure sends it as a procedure call and not as SQL text.
                strName = "spxSelectLocationNoneByFKCompany";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;
                // The connection must be open before ExecuteReader, or ADO.NET throws
                // InvalidOperationException.
                using (cnn)
                {
                    cnn.Open();
                    // DataTable.Load adds the reader's rows to whatever the table already holds. Where
                    // the table has a primary key, rows with a matching key are merged instead of
                    // added twice. The reader is closed once Load has consumed it.
                    rdtLocation.Load(cmmd.ExecuteReader());

                    // The count covers every row in the table, including rows that were there before
                    // the call. A table passed in with 3 rows still returns true even if the procedure
                    // found none.
                    if (rdtLocation.Rows.Count == 0)
                    {
                        // No matching location for this company is reported as false, not as an
                        // exception.
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;

                throw sysEx;
            }
            // After a successful load, false here means only that the table is empty.
            return returnValue;
        }
        /// <summary>
        /// SelectRow method for the Location Data Access layer.
        /// </summary>
        /// <param name="vintPK">
        /// This integer parameter accepts the System generated unique number, the PK of the Location table.
        /// </param>
        /// <param name="rdtLocation">
        /// This tblLocation parameter is a typed datatable that has the structure of the Location physical entity (table).
        /// This datatable will be populated by the SelectRow method.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed,
        /// The datatable that is passed-in is updated and can be used by the caller.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool SelectRow(
            int vintPK,
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";

            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);
                
                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                // The procedure is expected to return at most one row for the given primary key.
                strName = "spSelect1Location";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngPK", SqlDbType.Int).Value = vintPK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtLocation.Load(cmmd.ExecuteReader());

                    // Zero rows means no location has this primary key; the caller gets false and an
                    // empty table.
                    if (rdtLocation.Rows.Count == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                DataRow[] dr = rdtLocation.GetErrors();
                returnValue = false;

                throw sysEx;
            }
            return returnValue;
        }
        /// <summary>
        /// SelectByWPKPortalLocation method for the Location Data Access layer.
        /// </summary>
        /// <param name="vlngWPK">
        /// This integer parameter accepts the System generated unique number, the WPK of the PortalLocation table.
        /// </param>
        /// <param name="rdtLocation">
        /// This tblLocation parameter is a typed datatable that has the structure of the Location physical entity (table).
        /// This datatable will be populated by the SelectByWPKPortalLocation method.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed,
        /// The datatable that is passed-in is updated and can be used by the caller.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool SelectByWPKPortalLocation(
            int vlngWPK,
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);

                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;

                // The lookup goes through the portal location web key, so it is a different
                // procedure from SelectByWPKLocation.
                strName = "spSelectByWPKForLocationByPortalLocation";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngWPK", SqlDbType.Int).Value = vlngWPK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtLocation.Load(cmmd.ExecuteReader());

                    // An empty result for this web key gives false. A row count that includes rows
                    // added by an earlier call still gives true.
                    if (rdtLocation.Rows.Count == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                DataRow[] dr = rdtLocation.GetErrors();
                returnValue = false;

                throw sysEx;
            }
            return returnValue;
        }
        #endregion

        #region Selects with Datareader
        /// <summary>
        /// SelectRows method for the Location Data Access layer.
        /// </summary>
        /// <param name="rdtLocation">
        /// This tblLocation parameter is a typed datatable that has the structure of the Location physical entity (table).
        /// This datatable will be populated by the SelectRows method.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed,
        /// The datatable that is passed-in is updated and can be used by the caller.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool SelectRows(
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);
                
                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                // Takes no parameters and returns every location row.
                strName = "spSelectAllLocation";
                cmmd.CommandText = strName;
                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // Every location is loaded into memory in one call, so the table's size grows with
                    // the whole table in the database.
                    rdtLocation.Load(cmmd.ExecuteReader());

                    // An empty location table, or an empty table passed in, gives false without an
                    // exception.
                    if (rdtLocation.Rows.Count == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                DataRow[] dr = rdtLocation.GetErrors();
                returnValue = false;

                throw sysEx;
            }
            return returnValue;
        }
        #endregion
        #region Deletes
        /// <summary>
        /// DeleteRow method for the Location Data Access layer.
        /// </summary>
        /// <param name="vintPK">
        /// This integer parameter accepts the System generated unique number, the PK of the Location table.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool DeleteRow(int vintPK)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            int intRowAffected = 0;

            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false
                
                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);

                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                // Removes a single row by primary key through the procedure.
                strName = "spDelete1Location";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngPK", SqlDbType.Int).Value = vintPK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // ExecuteNonQuery returns the number of rows the procedure reports as affected. If
                    // the procedure sets NOCOUNT ON it returns -1, which is not 0, so the method then
                    // returns true even when nothing was deleted.
                    intRowAffected = cmmd.ExecuteNonQuery();
                    // Zero affected rows means no row had this key, and this is reported as false.
                    if (intRowAffected == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            return returnValue;
        }
        /// <summary>
        /// DeleteRows method for the Location Data Access layer.
        /// </summary>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool DeleteRows()
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            int intRowAffected = 0;

            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false
                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                // Removes every location row in one procedure call, with no filter parameter.
                strName = "spDeleteAllLocation";
                cmmd.CommandText = strName;
                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowAffected = cmmd.ExecuteNonQuery();
                    // Zero means the table was already empty, not that an error happened.
                    if (intRowAffected == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            return returnValue;
        }
        #endregion

        #region Inserts
        /// <summary>
        /// InsertRow method for the Location Data Access layer.
        /// </summary>
        /// <param name="vdrLocation">
        /// This tblLocationRow parameter is a typed datarow that has the structure of the Location physical entity (table).
        /// This datarow's value's for each column will be passed as parameter(s) to the stored procedure.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// This integer parameter will be assigned the PK of the row that was just inserted
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is an application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool InsertRow(
            dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            // The parameter class fills the command's parameters from the typed row, so the
            // column-to-parameter mapping lives there and not in this method.
            clsDALLocationParameter dalPm = new clsDALLocationParameter();
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false
                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);
                
                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                strName = "spInsertLocation";
                cmmd.CommandText = strName;
                //call the parameter class to prepare the parameter for insert
                dalPm.SetParameter(ref cmmd, vdrLocation, clsEnum.enmSQLOperation.Insert);
                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();

                    // ExecuteScalar returns the first column of the first row the procedure selects.
                    // The value must be a boxed int. A decimal or bigint value throws
                    // InvalidCastException. No row at all gives null, and unboxing that throws. Either
                    // way the exception reaches the caller.
                    rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            // This insert only reports false through an exception; a normal finish always returns
            // true.
            return returnValue;
        }
        /// <summary>
        /// InsertRow method for the Location Data Access layer.
        /// This InsertRow method is for multi-table transaction support.
        /// For multi-table transaction support, the connection and transaction objects are passed by reference to this method.
        /// </summary>
        /// <param name="vdrLocation">
        /// This tblLocationRow parameter is a typed datarow that has the structure of the Location physical entity (table).
        /// This datarow's value's for each column will be passed as parameter(s) to the stored procedure.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        /// This integer parameter will be assigned the PK of the row that was just inserted
        /// </param>
        /// <param name="rcnn">
        /// Ref parameter, the connection object.
        /// </param>
        /// <param name="rtrn">
        /// Ref parameter, the transaction object.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is an application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool InsertRow(
            dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool returnValue = true;
            string strName = "";
            clsDALLocationParameter dalPm = new clsDALLocationParameter();
            try
            {
                                
                // This overload neither opens, closes, commits nor rolls back. The caller owns the
                // connection and the transaction and must finish them.
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                strName = "spInsertLocation";
                cmmd.CommandText = strName;
                //call the parameter class to prepare the parameter for insert
                dalPm.SetParameter(ref cmmd, vdrLocation, clsEnum.enmSQLOperation.Insert);
                // The connection must already be open. Otherwise ExecuteScalar throws
                // InvalidOperationException.
                cmmd.Connection = rcnn;
                // The transaction must belong to rcnn. When the connection has a pending local
                // transaction, every command on it must carry that transaction, or ADO.NET throws.
                cmmd.Transaction = rtrn;                

                // The new key comes back inside the caller's transaction, so it is only final once
                // the caller commits.
                rintPKRowJustInserted = (int)cmmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            return returnValue;
        }
        #endregion

        #region Updates
        /// <summary>
        /// UpdateRow method for the Location Data Access layer.
        /// </summary>
        /// <param name="vdrLocation">
        /// This tblLocationRow parameter is a typed datarow that has the structure of the Location physical entity (table).
        /// This datarow's value's for each column will be passed as parameter(s) to the stored procedure.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is an application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool UpdateRow(
            dstLocation.tblLocationRow vdrLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            int intRowAffected = 0;
            // The same parameter class builds the update parameters, so the column mapping stays
            // in one place for inserts and updates.
            clsDALLocationParameter dalPm = new clsDALLocationParameter();
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);
                
                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                strName = "spUpdateLocation";
                cmmd.CommandText = strName;
                //call the parameter class to prepare the parameter for update
                dalPm.SetParameter(ref cmmd, vdrLocation, clsEnum.enmSQLOperation.Update);
                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // Zero affected rows means no row matched the row's key, and this is reported as
                    // false. A procedure that sets NOCOUNT ON returns -1 instead, so the method then
                    // returns true.
                    intRowAffected = cmmd.ExecuteNonQuery();
                    if (intRowAffected == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            return returnValue;
        }
        /// <summary>
        /// UpdateRow method for the Location Data Access layer.
        /// This UpdateRow method is for multi-table transaction support.
        /// For multi-table transaction support, the connection and transaction objects are passed by reference to this method.
        /// </summary>
        /// <param name="vdrLocation">
        /// This tblLocationRow parameter is a typed datarow that has the structure of the Location physical entity (table).
        /// This datarow's value's for each column will be passed as parameter(s) to the stored procedure.
        /// </param>
        /// <param name="rcnn">
        /// Ref parameter, the connection object.
        /// </param>
        /// <param name="rtrn">
        /// Ref parameter, the transaction object.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is an application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool UpdateRow(
            dstLocation.tblLocationRow vdrLocation, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool returnValue = true;
            string strName = "";
            int intRowAffected = 0;
            clsDALLocationParameter dalPm = new clsDALLocationParameter();
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false
                 
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;
                strName = "spUpdateLocation";
                cmmd.CommandText = strName;
                //call the parameter class to prepare the parameter for update
                dalPm.SetParameter(ref cmmd, vdrLocation, clsEnum.enmSQLOperation.Update);
                // The connection is used as passed in. It must be open and is left open for the
                // caller's further work in the same transaction.
                cmmd.Connection = rcnn;
                // The update joins the caller's transaction, so it is undone if the caller rolls
                // back.
                cmmd.Transaction = rtrn;                
                intRowAffected = cmmd.ExecuteNonQuery();
                // False here does not end the transaction. The caller decides whether to commit or
                // roll back when no row was updated.
                if (intRowAffected == 0)
                {
                    returnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                returnValue = false;
                // A bare throw rethrows the exception with its original stack trace.
                throw;
            }
            catch (System.Exception)
            {
                returnValue = false;
                throw;
            }
            return returnValue;
        }
        #endregion
        #region MIT
        /// <summary>
        /// SelectByFKCompany method for the Location Data Access layer.
        /// </summary>
        /// <param name="vintFK">
        /// This integer parameter accepts the System generated unique number, the PK of the Company table.
        /// </param>
        /// <param name="rdtLocation">
        /// This tblLocation parameter is a typed datatable that has the structure of the Location physical entity (table).
        /// This datatable will be populated by the SelectByFKCompany method.
        /// </param>
        /// <returns>
        /// This method will only return True or False, indicating if the method succeeded or failed,
        /// The datatable that is passed-in is updated and can be used by the caller.
        /// </returns>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool SelectByFKCompany(
            int vintFK,
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);


                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;

                // This procedure is separate from the one used by SelectNoneByFKCompany, though
                // both take the company key as @lngFK.
                strName = "spSelectByFKForLocationByCompany";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // The rows are added to the caller's table, so calling this again for another
                    // company collects the locations of both companies in one table.
                    rdtLocation.Load(cmmd.ExecuteReader());

                    // Zero rows here means the company has no locations or the company key does not
                    // exist. The two cases are not told apart.
                    if (rdtLocation.Rows.Count == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                DataRow[] dr = rdtLocation.GetErrors();
                returnValue = false;

                throw sysEx;
            }
            return returnValue;
        }
        /// <summary>
        /// DeleteByFKCompany method for the Location Data Access layer (DAL).
        /// </summary>        
        /// <param name="vintFK">
        /// This integer parameter accepts the System generated unique number, the PK of the Company table.
        /// </param>
        /// <exception cref="System.Data.SqlClient.SqlException">
        /// Thrown when there is a application error. Details of the error are provided in the exception object.
        /// </exception>
        /// <exception cref="System.Exception">
        /// Thrown when there is a system error. Details of the error are provided in the exception object.
        /// </exception>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool returnValue = true;
            string strName = "";
            int intRowAffected = 0;
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default   
                //if a method fails, then it is returned form the method as false  
                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);
                
                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;

                // Removes every location belonging to the company in one call.
                strName = "spDeleteByFKForLocationByCompany";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngFK", SqlDbType.Int).Value = vintFK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // The count is the total number of location rows deleted for the company, so any
                    // value above zero counts as success.
                    intRowAffected = cmmd.ExecuteNonQuery();
                    // A company with no locations gives false, the same as an unknown company key.
                    if (intRowAffected == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;
                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                returnValue = false;
                throw sysEx;
            }
            return returnValue;
        }
        /// <summary>
        /// Loads location rows by their web key into the caller's table and returns false when the
        /// table ends up empty. Errors are rethrown.
        /// </summary>
        public bool SelectByWPKLocation(
            int vlngWPK,
            ref dstLocation.tblLocationDataTable rdtLocation)
        {
            bool returnValue = true;
            string strName = "";
            string strSQLConnection = "";
            try
            {
                //all boolean variables are initialized to true by default                     
                //if a method fails, then it is returned form the method as false

                clsConnection dalConnection = new clsConnection();
                returnValue = dalConnection.GetConnectionString(ref strSQLConnection);

                SqlConnection cnn = new SqlConnection(strSQLConnection);
                

                SqlCommand cmmd = new SqlCommand();
                cmmd.CommandType = CommandType.StoredProcedure;

                // The lookup is by the location's own web key, not the portal location key used by
                // SelectByWPKPortalLocation.
                strName = "spSelectByWPKForLocationByLocation";
                cmmd.CommandText = strName;
                //pass-in the in parameter(s) to the command
                cmmd.Parameters.Add(
                    "@lngWPK", SqlDbType.Int).Value = vlngWPK;

                cmmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // The rows are appended to the caller's table in the same way as the other select
                    // methods.
                    rdtLocation.Load(cmmd.ExecuteReader());

                    if (rdtLocation.Rows.Count == 0)
                    {
                        returnValue = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sysSQL)
            {
                returnValue = false;

                throw sysSQL;
            }
            catch (System.Exception sysEx)
            {
                DataRow[] dr = rdtLocation.GetErrors();
                returnValue = false;

                throw sysEx;
            }
            return returnValue;
        }
        #endregion

    

        /// <summary>
        /// Selects the rows whose lngenmPortalStatus equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRowFound = true;
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnRowFound = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForLocationByPortalStatus";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtLocation.Load(cmd.ExecuteReader());
                    if (rdtLocation.Rows.Count == 0)
                    {
                        blnRowFound = false;
                    }
                    cnn.Close();
                }
            }
            catch (SqlException err)
            {
                blnRowFound = false;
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
