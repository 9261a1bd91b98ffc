using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using System.Linq;
using System.Xml.XPath;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for variant records. Every call goes through a stored procedure. Each operation
    /// has an overload for the typed table or row and one for the Lists.Table.Variant object.
    /// Insert and update also have overloads that run on the caller's connection and transaction.
    /// </summary>
    public class clsDALVariant
    {
        /// <summary>
        /// Fetches one variant by key and loads it into the caller's typed table. It returns false
        /// when the table holds no rows afterwards. A database or other error comes back as an
        /// exception, not as a false return.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstVariant.tblVariantDataTable rdtVariant)
        {
            // This starts true, then takes the result of GetConnectionString. So a false from that
            // call is returned even when rows are found.
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spSelect1Variant stored procedure in the QTAC DB
                strStoredProcedureString = "spSelect1Variant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                // The key is passed as a SQL int under the name @lngPK. The procedure's parameter
                // name and type must match or the call fails.
                cmdToQTAC.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //load the return data from the reader into the query strongly dataset
                rdtVariant.Load(cmdToQTAC.ExecuteReader());

                //check the number of rows obtained; if zero -
                //return success status as false; 
                //else return the data table with the query data
                if (rdtVariant.Rows.Count == 0)
                {
                    // The count checked here includes rows the table held before the call. A table
                    // that was passed in non-empty never reports false here, even if the key did
                    // not match.
                    blnSuccessStatus = false;
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// List form of the single-row fetch. The caller's list is appended to, not replaced. It
        /// returns false only when the list is still empty after the read.
        /// </summary>
        public bool SelectRow(int vintPK, ref List<Lists.Table.Variant> rlsVariant)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                // As in the table overload, the connection-string result becomes the starting
                // status, and only an empty list changes it afterwards.
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spSelect1Variant stored procedure in the QTAC DB
                strStoredProcedureString = "spSelect1Variant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                cmdToQTAC.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdToQTAC.Connection = cnToQTAC;

                //open the connection
                cnToQTAC.Open();

                //populate the list
                this.PopulateList(ref cmdToQTAC, ref rlsVariant);

                //check the number of items obtained; if zero - return success status as false
                if (rlsVariant.Count == 0)
                {
                    // An existing non-empty list passes this check whatever the procedure
                    // returned, because items are only added.
                    blnSuccessStatus = false;
                }

                //close the connection
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Reads every row of the command's result into new Variant objects and appends them to the
        /// list. The command's connection must already be open. Both result procedures must return
        /// every column named below, with these exact names.
        /// </summary>
        private bool PopulateList(ref SqlCommand rcmd, ref List<Lists.Table.Variant> rlsVariant)
        {
            // Both callers ignore the return value. Any failure reaches them as an exception.
            Boolean blnSuccessStatus = true;

            try
            {
                //execute the sql command to populate the list
                SqlDataReader sdrQTAC = rcmd.ExecuteReader();

                //populate the new Variant List
                while (sdrQTAC.Read())
                {
                    // A fresh object per row, so each list entry is independent of the others.
                    Lists.Table.Variant objVariant = new Lists.Table.Variant();
                    // Direct casts require the column to be a non-null int. A NULL arrives as
                    // DBNull and the cast throws InvalidCastException.
                    objVariant.lngPKVariant = (int)sdrQTAC["lngPKVariant"];
                    objVariant.lngVariantType = (int)sdrQTAC["lngVariantType"];
                    // ToString on a DBNull value gives an empty string, so NULL text columns
                    // arrive as "" rather than null.
                    objVariant.strApplicationTitle = sdrQTAC["strApplicationTitle"].ToString();
                    // The bool columns follow the same rule: a NULL value throws instead of
                    // defaulting to false.
                    objVariant.blnEnableVPLink = (bool)sdrQTAC["blnEnableVPLink"];
                    objVariant.strVPFileLocation = sdrQTAC["strVPFileLocation"].ToString();
                    objVariant.blnVPImportLocked = (bool)sdrQTAC["blnVPImportLocked"];
                    objVariant.blnBatchImportLocked = (bool)sdrQTAC["blnBatchImportLocked"];
                    objVariant.strBatchLockedUser = sdrQTAC["strBatchLockedUser"].ToString();
                    objVariant.strBatchPath = sdrQTAC["strBatchPath"].ToString();
                    objVariant.strImportFilePath = sdrQTAC["strImportFilePath"].ToString();
                    objVariant.strPaySSFilePath = sdrQTAC["strPaySSFilePath"].ToString();
                    objVariant.strCSVEmployeeImportPath = sdrQTAC["strCSVEmployeeImportPath"].ToString();
                    objVariant.strCSVCompanyExportPath = sdrQTAC["strCSVCompanyExportPath"].ToString();
                    objVariant.strCompanyName = sdrQTAC["strCompanyName"].ToString();
                    objVariant.strTelephoneNumber = sdrQTAC["strTelephoneNumber"].ToString();
                    objVariant.strRenewWebsite = sdrQTAC["strRenewWebsite"].ToString();
                    objVariant.strOrderformWebsite = sdrQTAC["strOrderformWebsite"].ToString();
                    objVariant.strBulletinWebsite = sdrQTAC["strBulletinWebsite"].ToString();

                    //add the current row to the new List
                    rlsVariant.Add(objVariant);
                }
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Fetches all variants into the caller's typed table. It returns false when the table is
        /// empty afterwards. As with Load anywhere, existing rows are kept and merged.
        /// </summary>
        public bool SelectRows(ref dstVariant.tblVariantDataTable rdtVariant)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spSelectAllVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spSelectAllVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //load the return data from the reader into the query strongly dataset
                rdtVariant.Load(cmdToQTAC.ExecuteReader());

                //check the number of rows obtained; if zero -
                //return success status as false; 
                //else return the data table with the query data
                if (rdtVariant.Rows.Count == 0)
                {
                    // A table that already held rows before the call never triggers this, even if
                    // the procedure returned nothing.
                    blnSuccessStatus = false;
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Fetches all variants and appends them to the caller's list. Items already in the list
        /// stay and count toward the emptiness check.
        /// </summary>
        public bool SelectRows(ref List<Lists.Table.Variant> rlsVariant)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spSelectAllVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spSelectAllVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                cmdToQTAC.Connection = cnToQTAC;

                //open the connection
                cnToQTAC.Open();

                //populate the list
                this.PopulateList(ref cmdToQTAC, ref rlsVariant);

                //check the number of items obtained; if zero - return success status as false
                if (rlsVariant.Count == 0)
                {
                    // False here means the list is still empty. It is not a count of what this
                    // call added.
                    blnSuccessStatus = false;
                }

                //close the connection
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Deletes the variant with the given key. False means the procedure reported zero affected
        /// rows, for example because no row had that key.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            // This holds ExecuteNonQuery's rows-affected count as reported by the procedure.
            int intReturnValue = 0;

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spDelete1Variant stored procedure in the QTAC DB
                strStoredProcedureString = "spDelete1Variant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                cmdToQTAC.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the return value from the procedure execution
                intReturnValue = cmdToQTAC.ExecuteNonQuery();

                //check the return value; if zero return success status as false
                if (intReturnValue == 0)
                {
                    // Only exactly zero is treated as failure. If the procedure sets NOCOUNT on,
                    // ExecuteNonQuery returns -1 and the call counts as a success.
                    blnSuccessStatus = false;                 
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //bubble the success status up
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Removes every variant through spDeleteAllVariant. It returns false when the procedure
        /// reports zero rows affected, which includes an already-empty table.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            int intReturnValue = 0;

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spDeleteAllVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spDeleteAllVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the return value from the procedure execution
                intReturnValue = cmdToQTAC.ExecuteNonQuery();

                //check the return value; if zero return success status as false
                if (intReturnValue == 0)
                {
                    // As in DeleteRow, a -1 from a procedure running with NOCOUNT on is not zero,
                    // so the call is reported as successful.
                    blnSuccessStatus = false;
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //bubble the success status up
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;

        }

        /// <summary>
        /// Inserts a typed row and returns the new key through the ref argument. The key is taken
        /// from the first column of the first row that spInsertVariant selects.
        /// </summary>
        public bool InsertRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            // The parameter builder turns the row into the procedure's parameters. The Insert
            // operation tells it which parameter set to add.
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                // This status is what the method returns on success. The insert itself never sets
                // it to false.
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spInsertVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spInsertVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vdrVariant, clsEnum.enmSQLOperation.Insert);

                //set the command connection
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the pk generated for the inserted row
                rintPKRowJustInserted = (int)cmdToQTAC.ExecuteScalar();

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Object form of the insert. The rules for the returned key and the cast are the same as
        /// in the typed-row overload.
        /// </summary>
        public bool InsertRow(Lists.Table.Variant vobjVariant, ref int rintPKRowJustInserted)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                // As above, the connection-string result is the only thing that can make a
                // completed insert return false.
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spInsertVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spInsertVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vobjVariant, clsEnum.enmSQLOperation.Insert);

                //set the command connection
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the pk generated for the inserted row
                rintPKRowJustInserted = (int)cmdToQTAC.ExecuteScalar();

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Runs the insert on the caller's connection and transaction, so the row commits or rolls
        /// back with the caller's other work. This method never opens, closes, commits or rolls
        /// back anything. The connection must already be open, and the transaction must belong to
        /// it, or SqlClient throws.
        /// </summary>
        public bool InsertRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spInsertVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spInsertVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vdrVariant, clsEnum.enmSQLOperation.Insert);

                //set the command connection
                cmdToQTAC.Connection = rcnn;

                //set the command transaction
                cmdToQTAC.Transaction = rtrn;

                //get the pk generated for the inserted row
                rintPKRowJustInserted = (int)cmdToQTAC.ExecuteScalar();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;

        }

        /// <summary>
        /// Object form of the transactional insert. The caller owns the connection and transaction
        /// exactly as in the typed-row overload.
        /// </summary>
        public bool InsertRow(Lists.Table.Variant vobjVariant, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spInsertVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spInsertVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vobjVariant, clsEnum.enmSQLOperation.Insert);

                //set the command connection
                cmdToQTAC.Connection = rcnn;

                //set the command transaction
                cmdToQTAC.Transaction = rtrn;

                //get the pk generated for the inserted row
                rintPKRowJustInserted = (int)cmdToQTAC.ExecuteScalar();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;

        }

        /// <summary>
        /// Updates one variant from a typed row. The key and values come from the row through the
        /// parameter builder in Update mode. It returns false when no row was affected, for example
        /// because the key did not match.
        /// </summary>
        public bool UpdateRow(dstVariant.tblVariantRow vdrVariant)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            // This holds the count reported by spUpdateVariant. It is -1 if that procedure sets
            // NOCOUNT on.
            int intRowsAffected = 0;
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spUpdateVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spUpdateVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vdrVariant, clsEnum.enmSQLOperation.Update);

                //set the command connection
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the number of rows affected (should be one as update affects one row only)
                intRowsAffected = cmdToQTAC.ExecuteNonQuery();

                //check the number of rows affected; if zero return success status as false
                if (intRowsAffected == 0)
                {
                    // Only zero fails. A count of 2 or more, or -1, is still returned as success.
                    blnSuccessStatus = false;
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Object form of the standalone update. Its status rules are the same as the typed-row
        /// overload, including the connection-string result being carried into the return value.
        /// </summary>
        public bool UpdateRow(Lists.Table.Variant vobjVariant)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            string strConnectionString = "";
            int intRowsAffected = 0;
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //set up connection to SQL Server database
                clsConnection clsDALConnection = new clsConnection();
                // The connection-string result becomes the starting status. A zero row count can
                // only turn it to false, never back to true.
                blnSuccessStatus = clsDALConnection.GetConnectionString(ref strConnectionString);
                SqlConnection cnToQTAC = new SqlConnection(strConnectionString);

                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spUpdateVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spUpdateVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vobjVariant, clsEnum.enmSQLOperation.Update);

                //set the command connection
                cmdToQTAC.Connection = cnToQTAC;

                //open connection to db
                cnToQTAC.Open();

                //get the number of rows affected (should be one as update affects one row only)
                intRowsAffected = cmdToQTAC.ExecuteNonQuery();

                //check the number of rows affected; if zero return success status as false
                if (intRowsAffected == 0)
                {
                    blnSuccessStatus = false;
                }

                //close connection to db
                cnToQTAC.Close();
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;
        }

        /// <summary>
        /// Updates inside the caller's open connection and transaction. This method does not
        /// commit, roll back or close them, so the caller decides the outcome. A false return
        /// leaves the transaction open for the caller to handle.
        /// </summary>
        public bool UpdateRow(dstVariant.tblVariantRow vdrVariant, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            int intRowsAffected = 0;
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spUpdateVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spUpdateVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vdrVariant, clsEnum.enmSQLOperation.Update);

                //set the command connection
                cmdToQTAC.Connection = rcnn;

                //set the command transaction
                cmdToQTAC.Transaction = rtrn;

                //get the number of rows affected (should be one as update affects one row only)
                intRowsAffected = cmdToQTAC.ExecuteNonQuery();

                //check the number of rows affected; if zero return success status as false
                if (intRowsAffected == 0)
                {
                    // Zero rows inside a transaction is reported but not undone here. Any earlier
                    // work in the same transaction remains pending until the caller acts.
                    blnSuccessStatus = false;
                }
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;

        }

        /// <summary>
        /// Object form of the transactional update. It has the same ownership rules: the connection
        /// must be open and the transaction must belong to it.
        /// </summary>
        public bool UpdateRow(Lists.Table.Variant vobjVariant, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessStatus = true;
            string strStoredProcedureString = "";
            int intRowsAffected = 0;
            clsDALVariantParameter clsDALVariantParameter = new clsDALVariantParameter();

            try
            {
                //prepare the stored procedure to be called via the STP command string
                SqlCommand cmdToQTAC = new SqlCommand();
                // The command is never given its own connection string. It only works through the
                // connection and transaction supplied by the caller.
                cmdToQTAC.CommandType = CommandType.StoredProcedure;

                //call the spUpdateVariant stored procedure in the QTAC DB
                strStoredProcedureString = "spUpdateVariant";
                cmdToQTAC.CommandText = strStoredProcedureString;

                //set the stored procedure parameters
                clsDALVariantParameter.SetParameter(ref cmdToQTAC, vobjVariant, clsEnum.enmSQLOperation.Update);

                //set the command connection
                cmdToQTAC.Connection = rcnn;

                //set the command transaction
                cmdToQTAC.Transaction = rtrn;

                //get the number of rows affected (should be one as update affects one row only)
                intRowsAffected = cmdToQTAC.ExecuteNonQuery();

                //check the number of rows affected; if zero return success status as false
                if (intRowsAffected == 0)
                {
                    // A false return only signals that zero rows were affected. Rolling back the
                    // transaction, if wanted, is left to the caller.
                    blnSuccessStatus = false;
                }
            }
            catch (SqlException sqe)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw sqe;
            }
            catch (Exception ex)
            {
                //set success status as false
                blnSuccessStatus = false;

                //trap and throw the error
                throw ex;
            }

            //return success status
            return blnSuccessStatus;

        }
    }
}
