using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class handles all the connection and querying to the database with tblAEGroup
    /// </summary>
    public class clsDALAEGroup
    {
        #region Methods

        public bool SelectNoneRecordByFKCompany(int vintFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectNoneRecordByFKCompany
        //*  Desc:  This function will query the database for the none record of a company based on its FK.
        //*  
        {
            // Starts true but is overwritten by the result of GetConnectionString, then cleared
            // when no rows load, so true means "connection string read and the table holds rows"
            // rather than "an error occurred".
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnAAConfigSelectByPK = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmAAConfigSelectByPK = new SqlCommand();
                cmmAAConfigSelectByPK.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spxSelectAEGroupNoneRecordByCompany";
                cmmAAConfigSelectByPK.CommandText = strProcedureName;

                // Insert the Parameters
                cmmAAConfigSelectByPK.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                // Connect to the command
                cmmAAConfigSelectByPK.Connection = cnnAAConfigSelectByPK;


                cnnAAConfigSelectByPK.Open();
                // Load merges into whatever rows the caller's table already holds, and the reader
                // is used up by it before the connection is closed below.
                rdtAEGroup.Load(cmmAAConfigSelectByPK.ExecuteReader());

                // The count covers rows already in the table before the call, so a table passed in
                // non-empty returns true even when the procedure finds nothing.
                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                // Reached only on success; the connection is opened and closed within this call.
                cnnAAConfigSelectByPK.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            // False when the company has no none record; exceptions are rethrown to the caller,
            // not turned into a false result.
            return blnError;
        }

        /// <summary>
        /// Fills the caller's table with the groups tied to one employee and returns true only when
        /// the table ends up with at least one row.
        /// </summary>
        public bool SelectAEGroupByEmployee(int vlngFKEmployee, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectAEGroupByEmployee
        //*  Desc:  This function will query the database by EmployeeFK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                // The return of this call becomes the starting result, so a false here carries
                // through unless rows load.
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnAEGroupSelectByEmployee = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmAEGroupSelectByEmployee = new SqlCommand();
                cmmAEGroupSelectByEmployee.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spxSelectAEGroupByEmployee";
                cmmAEGroupSelectByEmployee.CommandText = strProcedureName;

                // Insert the Parameters
                cmmAEGroupSelectByEmployee.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;

                // Connect to the command
                cmmAEGroupSelectByEmployee.Connection = cnnAEGroupSelectByEmployee;


                cnnAEGroupSelectByEmployee.Open();
                rdtAEGroup.Load(cmmAEGroupSelectByEmployee.ExecuteReader());

                // Zero rows gives false, but so would an empty table with no match; callers cannot
                // tell "none found" apart from other false results.
                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnAEGroupSelectByEmployee.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Looks up groups by name within one company; both parameters go to the procedure
        /// unchanged.
        /// </summary>
        public bool SelectAEGroupByNameForCompany(int vlngFKCompany, string vstrAEGroup, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectAEGroupByNameForCompany
        //*  Desc:  This function will query the database for a table based on its Name.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnAEGroupSelectByNameForCompany = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmAEGroupSelectByNameForCompany = new SqlCommand();
                cmmAEGroupSelectByNameForCompany.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spxSelectAEGroupByNameForCompany";
                cmmAEGroupSelectByNameForCompany.CommandText = strProcedureName;

                // Insert the Parameters
                cmmAEGroupSelectByNameForCompany.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                // The size is taken from the value, so a longer name than the column allows is
                // left to the procedure to reject or cut. A null string sends no value at all
                // rather than a database null.
                cmmAEGroupSelectByNameForCompany.Parameters.Add("@strAEGroupName", SqlDbType.NVarChar).Value = vstrAEGroup;

                // Connect to the command
                cmmAEGroupSelectByNameForCompany.Connection = cnnAEGroupSelectByNameForCompany;


                cnnAEGroupSelectByNameForCompany.Open();
                rdtAEGroup.Load(cmmAEGroupSelectByNameForCompany.ExecuteReader());

                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnAEGroupSelectByNameForCompany.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }
        /// <summary>
        /// Looks groups up by a WPK key sent as a 32-bit int, unlike the WFK lookups, which send a
        /// 64-bit value.
        /// </summary>
        public bool SelectByWPKAEGroup(int vlngWPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectByWPKAEGroup
        //*  Desc:  This function will query the database for a table based on its WPK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                clsConnection objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (SqlConnection cnnSelectByWPK = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                SqlCommand cmmSelectByWPK = new SqlCommand();
                cmmSelectByWPK.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelectByWPKForAEGroupByAEGroup";
                cmmSelectByWPK.CommandText = strProcedureName;

                // Insert the Parameters
                cmmSelectByWPK.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK; ;

                // Connect to the command
                cmmSelectByWPK.Connection = cnnSelectByWPK;

                cnnSelectByWPK.Open();
                // Rows are appended to, and may merge with, rows already in the table, matched on
                // its primary key if one is set.
                rdtAEGroup.Load(cmmSelectByWPK.ExecuteReader());

                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnSelectByWPK.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;

                throw exc;
            }
            return blnError;
        }
        /// <summary>
        /// Reads one group by primary key into the caller's table; an existing row with the same
        /// key is merged rather than duplicated.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectRow
        //*  Desc:  This function will query the database for a table based on its PK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupSelectARow = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupSelectARow = new SqlCommand();
                cmmMobilityGroupSelectARow.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelect1AEGroup";
                cmmMobilityGroupSelectARow.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupSelectARow.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Connect to the command
                cmmMobilityGroupSelectARow.Connection = cnnMobilityGroupSelectARow;

                cnnMobilityGroupSelectARow.Open();
                rdtAEGroup.Load(cmmMobilityGroupSelectARow.ExecuteReader());

                // A missing key gives false, not an exception.
                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupSelectARow.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;

                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Reads every group into the caller's table with no filter; the table can grow to the full
        /// size of the group records.
        /// </summary>
        public bool SelectRows(ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectRows
        //*  Desc:  This function will query the database for all table rows.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupSelectAll = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupSelectAll = new SqlCommand();
                cmmMobilityGroupSelectAll.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelectAllAEGroup";
                cmmMobilityGroupSelectAll.CommandText = strProcedureName;

                // Connect to the command
                cmmMobilityGroupSelectAll.Connection = cnnMobilityGroupSelectAll;


                cnnMobilityGroupSelectAll.Open();
                rdtAEGroup.Load(cmmMobilityGroupSelectAll.ExecuteReader());

                // False here means the procedure returned no groups at all and the table was empty
                // beforehand.
                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupSelectAll.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;

                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Deletes one group by primary key; the result depends on the row count the procedure
        /// reports.
        /// </summary>
        public bool DeleteRow(int vintPK)
        //*  
        //*  Name:  DeleteRow
        //*  Desc:  This function will delete a specific row from the database using the Stored Procedure
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupDeleteByPK = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupDeleteByPK = new SqlCommand();
                cmmMobilityGroupDeleteByPK.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spDelete1AEGroup";
                cmmMobilityGroupDeleteByPK.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupDeleteByPK.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // Connect to the command
                cmmMobilityGroupDeleteByPK.Connection = cnnMobilityGroupDeleteByPK;

                cnnMobilityGroupDeleteByPK.Open();

                // Execute the command
                intRowsAffected = cmmMobilityGroupDeleteByPK.ExecuteNonQuery();
                // Zero means no row matched the key, which gives false without an exception.
                if (intRowsAffected == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupDeleteByPK.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Removes every group record through one procedure call; there is no filter and no
        /// confirmation step here.
        /// </summary>
        public bool DeleteRows()
        //*  
        //*  Name:  DeleteRows
        //*  Desc:  This function will delete all table rows.
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupDeleteAll = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupDeleteAll = new SqlCommand();
                cmmMobilityGroupDeleteAll.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spDeleteAllAEGroup";
                cmmMobilityGroupDeleteAll.CommandText = strProcedureName;

                // Connect to the command
                cmmMobilityGroupDeleteAll.Connection = cnnMobilityGroupDeleteAll;

                cnnMobilityGroupDeleteAll.Open();

                // Execute the command
                intRowsAffected = cmmMobilityGroupDeleteAll.ExecuteNonQuery();
                // An already empty table gives false, the same result as a failed delete reported
                // through the row count.
                if (intRowsAffected == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupDeleteAll.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Inserts one group on its own connection and hands back the new key through the ref
        /// argument.
        /// </summary>
        public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted)
        //*  
        //*  Name:  InsertRow
        //*  Desc:  This function will insert a record into the database.
        {
            bool blnError = true;
            string strProcedureName = "";
            //Now get all the parameters required

            string strConnString = "";
            var cmmMobilityGroupInsert = new SqlCommand();
            // The parameter helper fills the command from the row, choosing the parameter set by
            // the operation passed in.
            var objParameter = new clsDALAEGroupParameter();

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                // The result of this call is what the method returns on success; the insert itself
                // never changes it.
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupInsert = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                cmmMobilityGroupInsert.CommandType = CommandType.StoredProcedure;


                // Create the Insert Procedure
                strProcedureName = "spInsertAEGroup";
                cmmMobilityGroupInsert.CommandText = strProcedureName;

                // Insert the Parameters
                
                objParameter.SetParameter(ref cmmMobilityGroupInsert, vdrAEGroup, clsEnum.enmSQLOperation.Insert);

               
                // Connect to the command
                cmmMobilityGroupInsert.Connection = cnnMobilityGroupInsert;
                cnnMobilityGroupInsert.Open();

                // Execute the command and get the Id of the row
                rintPKRowJustInserted = (int)cmmMobilityGroupInsert.ExecuteScalar();
                // The ref argument is written only after a successful insert; on an exception it
                // keeps the caller's value.
                cnnMobilityGroupInsert.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Inserts inside the caller's transaction; the caller owns the connection and transaction
        /// and must open, commit or roll back and close them.
        /// </summary>
        public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        //*  
        //*  Name:  InsertRow
        //*  Desc:  This function will insert a record into the database.
        {
            bool blnError = true;
            string strProcedureName = "";
            //Now get all the parameters required
            var objParameter = new clsDALAEGroupParameter();

            // Nothing here opens or closes the connection, so it must already be open when passed
            // in.
            try
            {
                // Setup the stored procedure command
                var cmmMobilityGroupInsert = new SqlCommand();
                cmmMobilityGroupInsert.CommandType = CommandType.StoredProcedure;

                // Create the Insert Procedure
                strProcedureName = "spInsertAEGroup";
                cmmMobilityGroupInsert.CommandText = strProcedureName;

                // Insert the Parameters

                objParameter.SetParameter(ref cmmMobilityGroupInsert, vdrAEGroup, clsEnum.enmSQLOperation.Insert);

                // Connect to the command
                cmmMobilityGroupInsert.Connection = rcnn;
                // The transaction must belong to the same connection; a connection with a pending
                // transaction rejects a command that lacks it.
                cmmMobilityGroupInsert.Transaction = rtrn;

                // Execute the command and get the Id of the row
                rintPKRowJustInserted = (int)cmmMobilityGroupInsert.ExecuteScalar();
            }

            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            // Always true when no exception occurs; unlike the update, no row count is checked.
            return blnError;
        }

        /// <summary>
        /// Updates one group on its own connection, with parameters filled from the row for the
        /// update operation.
        /// </summary>
        public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup)
        //*  
        //*  Name:  UpdateRow
        //*  Desc:  This function will update a record in the database.
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            //Now get all the parameters required

            string strConnString = "";
            var cmmMobilityGroupUpdate = new SqlCommand();
            var objParameter = new clsDALAEGroupParameter();

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupUpdate = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                cmmMobilityGroupUpdate.CommandType = CommandType.StoredProcedure;

                // Set the Update Procedure
                strProcedureName = "spUpdateAEGroup";
                cmmMobilityGroupUpdate.CommandText = strProcedureName;

                // Insert the Parameters
                objParameter.SetParameter(ref cmmMobilityGroupUpdate, vdrAEGroup, clsEnum.enmSQLOperation.Update);

                // Connect to the command
                cmmMobilityGroupUpdate.Connection = cnnMobilityGroupUpdate;
                cnnMobilityGroupUpdate.Open();

                // Execute the command
                intRowsAffected = cmmMobilityGroupUpdate.ExecuteNonQuery();
                // Zero rows means the key matched nothing, which gives false with the record
                // unchanged.
                if (intRowsAffected == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupUpdate.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Updates inside the caller's transaction; the connection must be open and the transaction
        /// must belong to it.
        /// </summary>
        public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        //*  
        //*  Name:  UpdateRow
        //*  Desc:  This function will update a record in the database.
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            //Now get all the parameters required
            var objParameter = new clsDALAEGroupParameter();

            try
            {
                // Setup the stored procedure command
                var cmmMobilityGroupUpdate = new SqlCommand();
                cmmMobilityGroupUpdate.CommandType = CommandType.StoredProcedure;

                // Set the Update Procedure
                strProcedureName = "spUpdateAEGroup";
                cmmMobilityGroupUpdate.CommandText = strProcedureName;

                // Insert the Parameters
                objParameter.SetParameter(ref cmmMobilityGroupUpdate, vdrAEGroup, clsEnum.enmSQLOperation.Update);

                // Connect to the command
                cmmMobilityGroupUpdate.Connection = rcnn;
                cmmMobilityGroupUpdate.Transaction = rtrn;

                // Execute the command
                intRowsAffected = cmmMobilityGroupUpdate.ExecuteNonQuery();
                // A zero count gives false but does not roll back; the caller decides what to do
                // with the transaction.
                if (intRowsAffected == 0)
                {
                    blnError = false;
                }
            }
            catch (SqlException)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                // A bare throw keeps the original stack trace for the caller.
                throw;
            }
            catch (Exception)
            {
                blnError = false;
                throw;
            }
            return blnError;
        }

        /// <summary>
        /// Reads all groups for one company key, which is sent as a 32-bit int.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectByFKCompany
        //*  Desc:  This function will query the database for a table based on its FK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupSelect1Company = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupSelect1Company = new SqlCommand();
                cmmMobilityGroupSelect1Company.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelectByFKForAEGroupByCompany";
                cmmMobilityGroupSelect1Company.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupSelect1Company.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                // Connect to the command
                cmmMobilityGroupSelect1Company.Connection = cnnMobilityGroupSelect1Company;


                cnnMobilityGroupSelect1Company.Open();
                // Rows load into the caller's table, so repeated calls on one table gather groups
                // from several companies.
                rdtAEGroup.Load(cmmMobilityGroupSelect1Company.ExecuteReader());

                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupSelect1Company.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// The WFK key is a long and goes to the procedure as BigInt, unlike the FK lookup, which
        /// sends an Int.
        /// </summary>
        public bool SelectByWFKCompany(long vlngWFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectByWFKCompany
        //*  Desc:  This function will query the database for a table based on its WFK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupSelect1Company = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupSelect1Company = new SqlCommand();
                cmmMobilityGroupSelect1Company.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelectByWFKForAEGroupByCompany";
                cmmMobilityGroupSelect1Company.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupSelect1Company.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                // Connect to the command
                cmmMobilityGroupSelect1Company.Connection = cnnMobilityGroupSelect1Company;


                cnnMobilityGroupSelect1Company.Open();
                rdtAEGroup.Load(cmmMobilityGroupSelect1Company.ExecuteReader());

                // False when the table is still empty after loading, whether or not the key
                // exists.
                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupSelect1Company.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;
                throw exc;
            }
            return blnError;
        }

        /// <summary>
        /// Deletes all groups of one company; a company with no groups gives false.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        //*  
        //*  Name:  DeleteByFKCompany
        //*  Desc:  This function will delete rows from the database using its FK.
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupDelete1Company = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupDelete1Company = new SqlCommand();
                cmmMobilityGroupDelete1Company.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spDeleteByFKForAEGroupByCompany";
                cmmMobilityGroupDelete1Company.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupDelete1Company.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                // Connect to the command
                cmmMobilityGroupDelete1Company.Connection = cnnMobilityGroupDelete1Company;

                cnnMobilityGroupDelete1Company.Open();

                // Execute the command
                intRowsAffected = cmmMobilityGroupDelete1Company.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnError = false;
                }

                cnnMobilityGroupDelete1Company.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface
                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;
                throw exc;
            }
            return blnError;
        }
        /// <summary>
        /// Same pattern as SelectByWPKAEGroup, but uses the portal lookup procedure; the key is
        /// sent as a 32-bit int.
        /// </summary>
        public bool SelectByWPKPortalAEGroup(int vlngWPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        //*  
        //*  Name:  SelectByWPKPortalAEGroup
        //*  Desc:  This function will query the database for a table based on its WPK.
        {
            bool blnError = true;
            string strProcedureName = "";

            string strConnString = "";

            try
            {
                // Connect to the database
                clsConnection objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (SqlConnection cnnSelectByWPK = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                SqlCommand cmmSelectByWPK = new SqlCommand();
                cmmSelectByWPK.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spSelectByWPKForAEGroupByPortalAEGroup";
                cmmSelectByWPK.CommandText = strProcedureName;

                // Insert the Parameters
                cmmSelectByWPK.Parameters.Add("@lngWPK", SqlDbType.Int).Value = vlngWPK; ;

                // Connect to the command
                cmmSelectByWPK.Connection = cnnSelectByWPK;

                cnnSelectByWPK.Open();
                // Rows load into and merge with the caller's table on its primary key.
                rdtAEGroup.Load(cmmSelectByWPK.ExecuteReader());

                if (rdtAEGroup.Rows.Count == 0)
                {
                    blnError = false;
                }

                cnnSelectByWPK.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                DataRow[] playerRows;
                playerRows = rdtAEGroup.GetErrors();

                blnError = false;

                throw exc;
            }
            return blnError;
        }
        /// <summary>
        /// Deletes groups by a 64-bit WFK company key; zero matching rows gives false.
        /// </summary>
        public bool DeleteByWFKCompany(long vlngWFK)
        //*  
        //*  Name:  DeleteByWFKCompany
        //*  Desc:  This function will delete rows from the database using its WFK.
        {
            bool blnError = true;
            string strProcedureName = "";
            var intRowsAffected = default(int);
            string strConnString = "";

            try
            {
                // Connect to the database
                var objConnection = new clsConnection();
                blnError = objConnection.GetConnectionString(ref strConnString);

                // Create the command object and connection
                using (var cnnMobilityGroupDelete1Company = new SqlConnection(strConnString))
                {

                // Setup the stored procedure command
                var cmmMobilityGroupDelete1Company = new SqlCommand();
                cmmMobilityGroupDelete1Company.CommandType = CommandType.StoredProcedure;

                // Set the Stored Procedure
                strProcedureName = "spDeleteByWFKForAEGroupByCompany";
                cmmMobilityGroupDelete1Company.CommandText = strProcedureName;

                // Insert the Parameters
                cmmMobilityGroupDelete1Company.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                // Connect to the command
                cmmMobilityGroupDelete1Company.Connection = cnnMobilityGroupDelete1Company;

                cnnMobilityGroupDelete1Company.Open();

                // Execute the command
                intRowsAffected = cmmMobilityGroupDelete1Company.ExecuteNonQuery();
                // The count is only what the procedure reports; with NOCOUNT on it is -1 and reads
                // as success.
                if (intRowsAffected == 0)
                    blnError = false;

                cnnMobilityGroupDelete1Company.Close();
                }
            }
            catch (SqlException sqlExc)
            {
                // ' This is what needs to be thrown back to the BLL then GUI interface

                blnError = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnError = false;

                throw exc;
            }
            return blnError;
        }

        #endregion

    

        /// <summary>
        /// Selects the rows whose lngenmPortalStatus equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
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
                cmd.CommandText = "spSelectByEnumForAEGroupByPortalStatus";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                rdtAEGroup.Load(cmd.ExecuteReader());
                if (rdtAEGroup.Rows.Count == 0)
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
