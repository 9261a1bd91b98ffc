using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen.Generic.Constants;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for contribution schedule rows. Every method calls one stored procedure and
    /// reports "nothing found or changed" by returning false, while database and other failures are
    /// rethrown to the caller.
    /// </summary>
    public class clsDALNESTContributionSchedule
    {
        #region Selection Methods
        #region SelectRowsByScheduleReference
        /// <summary>
        /// Fills the passed table with the schedules matching one reference and returns false when
        /// the table ends up empty. The C# name says schedule reference, but the value is sent as
        /// the procedure's contribution reference parameter.
        /// </summary>
        public bool SelectRowsByScheduleReference(string vstrScheduleReference, 
                                                  ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                // Whatever this returns becomes the method's result, unless a later step sets it
                // false. So a false here still comes back even when rows are loaded.
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spxSelectNESTContributionScheduleByContributionReference";
                cmdSelect.CommandText = strProcedureName;

                // NVarChar is given no length, so ADO.NET sizes the parameter from the string
                // passed in. A null reference is sent as a missing value rather than as database
                // NULL.
                cmdSelect.Parameters.Add("@strContributionReference", SqlDbType.NVarChar).Value = vstrScheduleReference;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // Load adds to any rows the table already holds, so this count includes them.
                    // A table passed in with rows never reports "not found" here.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // Rethrowing the caught object keeps the exception type, so callers can still tell
                // database errors from other failures.
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }
            
            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region SelectNESTContributionScheduleByPRPAndCompany
        /// <summary>
        /// Returns the schedules for one company whose pay reference period falls within the two
        /// dates. How the bounds are compared is decided by the procedure.
        /// </summary>
        public bool SelectNESTContributionScheduleByPRPAndCompany(int vlngFKCompany,
                                                                  DateTime vdtmPRPStart,
                                                                  DateTime vdtmPRPEnd,
                                                                  ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                // Whatever this returns becomes the method's result, unless it is set false
                // because no rows were loaded.
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spxSelectNESTContributionScheduleByPRPAndCompany";
                cmdSelect.CommandText = strProcedureName;

                cmdSelect.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // Sent as DateTime, not DateTime2. Values outside the SQL datetime range, such as
                // DateTime.MinValue, fail when the command runs.
                cmdSelect.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdtmPRPStart;
                cmdSelect.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdtmPRPEnd;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // The count includes rows the table held before Load, so pass an empty table
                    // to detect "no schedules for this period".
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region SelectRow
        /// <summary>
        /// Loads the single schedule with the given primary key into the passed table.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spSelect1NESTContributionSchedule";
                cmdSelect.CommandText = strProcedureName;

                // The key is sent as a 32-bit Int, which matches the int key returned by
                // InsertRow.
                cmdSelect.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // False means no row for this key, as long as the table was empty on entry.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region SelectRows
        /// <summary>
        /// Loads every schedule row through one call, so the whole table is read into memory.
        /// </summary>
        public bool SelectRows(ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spSelectAllNESTContributionSchedule";
                cmdSelect.CommandText = strProcedureName;

                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // False here only means the table is empty, not that anything failed.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
        #region Deletion Methods
        #region DeleteRow
        /// <summary>
        /// Deletes one schedule by primary key. A missing key gives false rather than an exception.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spDelete1NESTContributionSchedule";
                cmdDelete.CommandText = strProcedureName;

                cmdDelete.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdDelete.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not deleted 
                //  Do not throw Exception as record 
                //  deletion failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // Zero rows affected means the key did not exist, or was already deleted. The
                    // caller decides what that means.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region DeleteRows
        /// <summary>
        /// Removes every schedule row through a single procedure call, with no filter and no
        /// transaction.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spDeleteAllNESTContributionSchedule";
                cmdDelete.CommandText = strProcedureName;

                cmdDelete.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not deleted 
                //  Do not throw Exception as record 
                //  deletion failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // An already empty table gives false here, which is the same result as a
                    // delete that matched nothing.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
        #region Insertion Methods
        #region InsertRow
        /// <summary>
        /// Inserts one row on its own connection and passes back, through the ref argument, the key
        /// the procedure returns.
        /// </summary>
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule,
                              ref Int32 rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            // The parameter helper adds the insert parameters from the row's columns, so column
            // names must match what the procedure expects.
            clsDALNESTContributionScheduleParameter objclsDALNESTContributionScheduleParameter = new clsDALNESTContributionScheduleParameter();
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                // Whatever this returns is returned on success, because nothing below sets the
                // result on a good insert.
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdInsert = new SqlCommand();
                cmdInsert.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spInsertNESTContributionSchedule";
                cmdInsert.CommandText = strProcedureName;

                //
                //  You need to declare the parameters on the 
                //  command object - does not apply here - done in object anonymous type
                objclsDALNESTContributionScheduleParameter.SetParameter(ref cmdInsert,
                                                                        vdrNESTContributionSchedule,
                                                                        clsEnum.enmSQLOperation.Insert);
                cmdInsert.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Fire the query and return the PK
                //  of the row that has just been 
                //  inserted
                rintPKRowJustInserted = (Int32)cmdInsert.ExecuteScalar();
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region InsertRow - OverLoaded
        /// <summary>
        /// Does the same insert inside a transaction the caller owns. The caller must supply an
        /// open connection and the transaction begun on it, and later commits or rolls back and
        /// closes both.
        /// </summary>
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule,
                              ref Int32 rintPKRowJustInserted,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            // With no connection-string step, this stays true unless an exception is thrown. So a
            // normal return always means a key was produced.
            bool blnSuccess = true;
            string strProcedureName = "";
            clsDALNESTContributionScheduleParameter objclsDALNESTContributionScheduleParameter = new clsDALNESTContributionScheduleParameter();
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdInsert = new SqlCommand();
                cmdInsert.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spInsertNESTContributionSchedule";
                cmdInsert.CommandText = strProcedureName;

                //
                //  You need to declare the parameters on the 
                //  command object - does not apply here - done in object anonymous type
                objclsDALNESTContributionScheduleParameter.SetParameter(ref cmdInsert,
                                                                        vdrNESTContributionSchedule,
                                                                        clsEnum.enmSQLOperation.Insert);

                // The connection is not opened or closed here. An unopened connection makes the
                // command fail.
                cmdInsert.Connection = rcnn;
                // The transaction must belong to this same connection, otherwise SqlClient refuses
                // to run the command.
                cmdInsert.Transaction = rtrn;
                //
                //  Fire the query and return the PK
                //  of the row that has just been 
                //  inserted
                rintPKRowJustInserted = (Int32)cmdInsert.ExecuteScalar();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
        #region Update Methods
        #region UpdateRow
        /// <summary>
        /// Updates one schedule on its own connection. False means the procedure changed no rows,
        /// for example because the key was not found.
        /// </summary>
        public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            clsDALNESTContributionScheduleParameter objclsDALNESTContributionScheduleParameter = new clsDALNESTContributionScheduleParameter();
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                // Whatever this returns carries through as the result unless no rows are affected.
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdUpdate = new SqlCommand();
                cmdUpdate.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spUpdateNESTContributionSchedule";
                cmdUpdate.CommandText = strProcedureName;

                //
                //  You need to declare the parameters on the 
                //  command object - does not apply here - done in object anonymous type
                objclsDALNESTContributionScheduleParameter.SetParameter(ref cmdUpdate,
                                                                        vdrNESTContributionSchedule,
                                                                        clsEnum.enmSQLOperation.Update);
                cmdUpdate.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not updated 
                //  Do not throw Exception as record 
                //  update failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // False is the signal the business layer acts on, so keep zero-rows as a false
                    // return rather than an exception.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region UpdateRow - OverLoaded
        /// <summary>
        /// Runs the update inside the caller's transaction. The caller supplies an open connection
        /// and its transaction, and finishes both. The ref arguments are never reassigned.
        /// </summary>
        public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            int intRowsAffected = 0;
            clsDALNESTContributionScheduleParameter objclsDALNESTContributionScheduleParameter = new clsDALNESTContributionScheduleParameter();
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdUpdate = new SqlCommand();
                cmdUpdate.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spUpdateNESTContributionSchedule";
                cmdUpdate.CommandText = strProcedureName;

                //
                //  You need to declare the parameters on the 
                //  command object - does not apply here - done in object anonymous type
                objclsDALNESTContributionScheduleParameter.SetParameter(ref cmdUpdate,
                                                                        vdrNESTContributionSchedule,
                                                                        clsEnum.enmSQLOperation.Update);

                // This method neither opens nor closes the connection. That stays with the caller,
                // so several updates can share one transaction.
                cmdUpdate.Connection = rcnn;
                cmdUpdate.Transaction = rtrn;
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdUpdate.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not updated 
                //  Do not throw Exception as record 
                //  update failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // A zero-row update does not roll anything back. The caller must check the
                    // false result before committing.
                    blnSuccess = false;
                }
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
        #region Select Methods
        #region SelectByFKCompany
        /// <summary>
        /// Loads the schedules for one company key, using the company foreign-key procedure.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spSelectByFKForNESTContributionScheduleByCompany";
                cmdSelect.CommandText = strProcedureName;

                // The procedure takes one generic @lngFK parameter. The procedure name alone
                // decides which foreign key it filters on.
                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // False only when the table, including any rows it held before, is empty.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region SelectByFKBeneficiary
        /// <summary>
        /// Loads the schedules for one beneficiary key through the same single-parameter pattern as
        /// the company lookup.
        /// </summary>
        public bool SelectByFKBeneficiary(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spSelectByFKForNESTContributionScheduleByBeneficiary";
                cmdSelect.CommandText = strProcedureName;

                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // False when nothing is found for this beneficiary and the table was empty on
                    // entry.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region SelectByFKPaymentSource
        /// <summary>
        /// Loads the schedules for one payment source key.
        /// </summary>
        public bool SelectByFKPaymentSource(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdSelect = new SqlCommand();
                cmdSelect.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spSelectByFKForNESTContributionScheduleByPaymentSource";
                cmdSelect.CommandText = strProcedureName;

                cmdSelect.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdSelect.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  Load the reader to the dataset table
                rdtNESTContributionSchedule.Load(cmdSelect.ExecuteReader());
                //
                //  Did this locate any records
                if (rdtNESTContributionSchedule.Rows.Count == 0)
                {
                    // False when nothing is found for this payment source and the table was empty
                    // on entry.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
        #region Delete FK Methods
        #region DeleteByFKCompany
        /// <summary>
        /// Deletes every schedule for one company, with no transaction. Rows removed before a
        /// failure stay removed.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spDeleteByFKForNESTContributionScheduleByCompany";
                cmdDelete.CommandText = strProcedureName;

                cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDelete.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not deleted 
                //  Do not throw Exception as record 
                //  deletion failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // Zero means the company had no schedules. This is reported as false, not
                    // thrown.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region DeleteByFKBeneficiary
        /// <summary>
        /// Deletes every schedule for one beneficiary key.
        /// </summary>
        public bool DeleteByFKBeneficiary(int vintFK)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spDeleteByFKForNESTContributionScheduleByBeneficiary";
                cmdDelete.CommandText = strProcedureName;

                cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDelete.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not deleted 
                //  Do not throw Exception as record 
                //  deletion failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // False when the beneficiary had no schedules to remove.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #region DeleteByFKPaymentSource
        /// <summary>
        /// Deletes every schedule for one payment source key.
        /// </summary>
        public bool DeleteByFKPaymentSource(int vintFK)
        {
            bool blnSuccess = true;
            string strProcedureName = "";
            string strConnection = "";
            int intRowsAffected = 0;
            //
            //  Make the SQl Connection
            //  object
            try
            {
                //
                //  Set the SQl connection
                clsConnection objclsConnection = new clsConnection();
                blnSuccess = objclsConnection.GetConnectionString(ref strConnection);
                //
                //  Make the SQl Connection
                //  object
                SqlConnection thisConnection = new SqlConnection(strConnection);
                //
                //  Make the Sql Command
                //  object and parameter
                SqlCommand cmdDelete = new SqlCommand();
                cmdDelete.CommandType = CommandType.StoredProcedure;
                strProcedureName = "spDeleteByFKForNESTContributionScheduleByPaymentSource";
                cmdDelete.CommandText = strProcedureName;

                cmdDelete.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDelete.Connection = thisConnection;
                //
                //  Open the connection
                thisConnection.Open();
                //
                //  ExecuteNonquery returns the number 
                //  of rows affected 
                intRowsAffected = cmdDelete.ExecuteNonQuery();
                //
                //  Did this affect any records
                //  if not record not deleted 
                //  Do not throw Exception as record 
                //  deletion failure is handled in 
                //  process manager business class
                if (intRowsAffected == 0)
                {
                    // False when no schedules referenced this payment source.
                    blnSuccess = false;
                }
                //
                //  close the connection
                thisConnection.Close();
            }
            //
            //  Need to ensure this is in the correct order
            //  otherwise if you catch the end catch you 
            //  will block out this SQL catch and return
            //  the wrong error message
            //
            //  Catch SQL Exceptions separately
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception End)
            {
                blnSuccess = false;
                throw End;
            }

            // Return the success flag
            return blnSuccess;
        }
        #endregion
        #endregion
    }
}
