using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for planned resources, one stored procedure per operation. Each method either
    /// returns a success flag or rethrows; a false return never means a database error, because
    /// those always propagate to the caller.
    /// </summary>
    public class clsDALPlannedResource
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table. Returns false when no row
        /// comes back, so an unknown key gives false rather than an exception.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";
            
            // string variable for the connection - we can use one connection and retrieve it multiple times so long as we don't leave it open
            string strConnectionString = "";

            try
            {
                // The flag from GetConnectionString is overwritten by the row count check below,
                // so only the row count decides the final result when the lookup succeeds.
                clsConnection objcnn = new clsConnection();

                // the connection string for the database is stored in our XML file - we just have to call get connection to bring get this connection string
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);

                // this uses the connection string that we retrieved above to get a connection object that allows us to open (and close) the database
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                // using the above connection object we will have a command object (i.e. the Stored Procedure we will want to launch)
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;

                // this is the SQLString (i.e. the name of the Stored Procedure)
                strSQLString = "spSelect1PlannedResource";

                // now we put this SQLString into the Stored Procedure - remember we are setting this in SQL - not from within the .cs so we have created the string - just need to pass it into the SP
                objSQLCommand.CommandText = strSQLString;

                // we also want to pass the input variable to the Stored Procedure command - this is the filter that will be used within the SP
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                // now we need to put the connection with this SP
                objSQLCommand.Connection = objConnection;

                // now open the database connection with the Stored Procedure we have just created with this command
                using (objConnection)
                {
                    objConnection.Open();
                    // Load merges into whatever the table already holds. A table that arrives with
                    // rows makes the count check below pass even if the procedure found nothing.
                    rdtPlannedResource.Load(objSQLCommand.ExecuteReader());

                    // if we don't get any rows then this has been unsuccessful and we need to feedback to the user
                    if (rdtPlannedResource.Rows.Count == 0)
                    {
                        // we could provide user feedback here in addition to the boolean
                        blnIsSuccessful = false;
                    }

                    // the logic has done with what we want so we close the database connection (the connection is what is closed NOT the command or the data)
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                // for a true n-tier application this should be logged in an error log
                blnIsSuccessful = false;
                // Rethrowing with "throw SqlExc" restarts the stack trace at this line. Setting
                // the flag first has no effect on the caller because the return below is never
                // reached.
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                // for a true n-tier application this should be logged in an error log
                blnIsSuccessful = false;
                throw Exc;
            }
            // Reached only when no exception occurred; false here means an empty result, not a
            // failure.
            return blnIsSuccessful;
        }

        /// <summary>
        /// Loads every planned resource into the caller's table. An empty source table gives false,
        /// and rows already in the caller's table are kept alongside the new ones.
        /// </summary>
        public bool SelectRows(ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";

            // string variable for the connection - we can use one connection and retrieve it multiple times so long as we don't leave it open
            string strConnectionString = "";

            try
            {
                clsConnection objcnn = new clsConnection();

                // the connection string for the database is stored in our XML file - we just have to call get connection to bring get this connection string
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);

                // this uses the connection string that we retrieved above to get a connection object that allows us to open (and close) the database
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                // using the above connection object we will have a command object (i.e. the Stored Procedure we will want to launch)
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;

                // this is the SQLString (i.e. the name of the Stored Procedure)
                strSQLString = "spSelectAllPlannedResource";

                // now we put this SQLString into the Stored Procedure - remember we are setting this in SQL - not from within the .cs so we have created the string - just need to pass it into the SP
                objSQLCommand.CommandText = strSQLString;

                // now we need to put the connection with this SP
                objSQLCommand.Connection = objConnection;

                // now open the database connection with the Stored Procedure we have just created with this command
                using (objConnection)
                {
                    objConnection.Open();
                    // As in SelectRow, existing rows in the table count toward the row check below.
                    rdtPlannedResource.Load(objSQLCommand.ExecuteReader());

                    // if we don't get any rows then this has been unsuccessful and we need to feedback to the user
                    if (rdtPlannedResource.Rows.Count == 0)
                    {
                        // we could provide user feedback here in addition to the boolean
                        blnIsSuccessful = false;
                    }

                    // the logic has done with what we want so we close the database connection (the connection is what is closed NOT the command or the data)
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                // for a true n-tier application this should be logged in an error log
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                // for a true n-tier application this should be logged in an error log
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes one planned resource by key. Returns false when the procedure reports zero
        /// affected rows, for example when the key does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";
            string strConnectionString = "";
            int intResult = 0;

            try
            {
                clsConnection objcnn = new clsConnection();
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spDelete1PlannedResource";
                objSQLCommand.CommandText = strSQLString;
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();

                    // we are not using a data adaptor Update() here - we are using ExecuteNonQuery for deletes
                    intResult = objSQLCommand.ExecuteNonQuery();
                    // ExecuteNonQuery returns -1 when the procedure sets NOCOUNT ON, so -1 still
                    // counts as success here. Only an exact zero is treated as nothing deleted.
                    if (intResult == 0)
                    {
                        blnIsSuccessful = false;
                    }
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes all planned resources. An already empty table gives zero affected rows and so
        /// returns false even though nothing went wrong.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";
            string strConnectionString = "";
            int intResult = 0;

            try
            {
                clsConnection objcnn = new clsConnection();
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spDeleteAllPlannedResource";
                objSQLCommand.CommandText = strSQLString;


                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();

                    // we are not using a data adaptor Update() here - we are using ExecuteNonQuery for deletes
                    intResult = objSQLCommand.ExecuteNonQuery();
                    // Same rule as DeleteRow: zero affected rows is a failure, and -1 from NOCOUNT is
                    // not.
                    if (intResult == 0)
                    {
                        blnIsSuccessful = false;
                    }
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        // for insert the variable being passed in for insert is the actual datarow from the datatable that we got from the user interface
        public bool InsertRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource, 
                              ref int rintPKRowJustInserted)
        {
            bool blnIsSuccessful = true;
            string strSQLString = "";
            string strConnectionString = "";

            clsDALPlannedResourceParameter objPlannedResourceParameter = new clsDALPlannedResourceParameter();

            try
            {
                clsConnection objcnn = new clsConnection();
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();

                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spInsertPlannedResource";
                //this tells us the SPname
                objSQLCommand.CommandText = strSQLString;

                // this calls the clsDALPlannedResourceParameter class to add the parameters for the SP
                objPlannedResourceParameter.SetParameter(ref objSQLCommand, vdrPlannedResource, clsEnum.enmSQLOperation.Insert);

                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();

                    // for insert we will get back one item only - the id value
                    // cast this to an int - ID values are always integers and where this function returns it is the ID value
                    // we can then assign this to the variable coming back from the sp definition so we know what ID number will be assigned to this record
                    rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();

                    // once we use excutescalar we need specific code to accomplish the closure of the coinnection
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        // this is for when we have inserts/deletes/updates on more than one table within a single transaction
        // DataAccessLayer v InsertRow that has been modified to accept parameters required by a transcaction - in essence an overloading
        // again no user feedback is being given here from DAL class - just true v false
        public bool InsertRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
                              ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            string strSQLString = "";

            clsDALPlannedResourceParameter objPlannedResourceParameter = new clsDALPlannedResourceParameter();

            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spInsertPlannedResource";
                objSQLCommand.CommandText = strSQLString;

                objPlannedResourceParameter.SetParameter(ref objSQLCommand, vdrPlannedResource, clsEnum.enmSQLOperation.Insert);

                // different from insert above - connencted to the particular transaction
                objSQLCommand.Connection = rcnn;
                // A command on a connection that has a pending transaction must name that
                // transaction, otherwise SqlClient refuses to run it.
                objSQLCommand.Transaction = rtrn;

                // for transactions there is no "open" since we are always open as part of the transaction - "open" has already been declared and insert
                // is the next thing that happens in this transaction
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();

                // no database close - we do that after the transaction has committed or rolledback and will be called elsewhere
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Updates one planned resource. The key comes from the row through SetParameter with the
        /// Update operation, and zero affected rows returns false.
        /// </summary>
        public bool UpdateRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource)
        {
            bool blnIsSuccessful = true;
            string strSQLString = "";
            string strConnectionString = "";
            int intResult = 0;

            clsDALPlannedResourceParameter objPlannedResourceParameter = new clsDALPlannedResourceParameter();

            try
            {
                clsConnection objcnn = new clsConnection();
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spUpdatePlannedResource";
                objSQLCommand.CommandText = strSQLString;

                objPlannedResourceParameter.SetParameter(ref objSQLCommand, vdrPlannedResource, clsEnum.enmSQLOperation.Update);

                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();
                    // A missing key affects no rows and gives false rather than an exception. With
                    // NOCOUNT ON the count is -1 and is reported as success.
                    intResult = objSQLCommand.ExecuteNonQuery();
                    if (intResult == 0)
                    {
                        blnIsSuccessful = false;
                    }
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        // again some overloading -  2 versions of update - one with and one withour matching connection and transaction
        public bool UpdateRow(dstPlannedResource.tblPlannedResourceRow vdrPlannedResource,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnIsSuccessful = true;
            string strSQLString = "";
            int intResult = 0;

            clsDALPlannedResourceParameter objPlannedResourceParameter = new clsDALPlannedResourceParameter();

            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spUpdatePlannedResource";
                objSQLCommand.CommandText = strSQLString;

                objPlannedResourceParameter.SetParameter(ref objSQLCommand, vdrPlannedResource, clsEnum.enmSQLOperation.Update);

                // difference here between this function and the one above is that this is using the connection string and transaction passed as parameters -
                // this allows us to keep the connection open for multiple SPs to be called
                objSQLCommand.Connection = rcnn;
                // Must be the transaction belonging to rcnn. A mismatched or missing transaction
                // makes ExecuteNonQuery throw.
                objSQLCommand.Transaction = rtrn;
                intResult = objSQLCommand.ExecuteNonQuery();
                if (intResult == 0)
                {
                    blnIsSuccessful = false;
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        #region "Select By FK Queries"
        /// <summary>
        /// Loads the planned resources linked to foreign key vintFK. Returns false when none match,
        /// and rows already in the table are kept.
        /// </summary>
        public bool SelectByFKUser(int vintFK,
                                            ref dstPlannedResource.tblPlannedResourceDataTable rdtPlannedResource)
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";
            string strConnectionString = "";

            try
            {
                clsConnection objcnn = new clsConnection();

                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spSelectByFKForPlannedResourceByUser";
                objSQLCommand.CommandText = strSQLString;

                // we also want to pass the input variable to the Stored Procedure command - this is the filter that will be used within the SP
                objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();
                    rdtPlannedResource.Load(objSQLCommand.ExecuteReader());

                    // if we don't get any rows then this has been unsuccessful and we need to feedback to the user
                    if (rdtPlannedResource.Rows.Count == 0)
                    {
                        // we could provide user feedback here in addition to the boolean
                        blnIsSuccessful = false;
                    }
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }

        /// <summary>
        /// Deletes every planned resource linked to vintFK. Returns false when no rows matched,
        /// which includes the normal case of a key with no children.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnIsSuccessful = true;

            string strSQLString = "";
            string strConnectionString = "";
            int intResult = 0;

            try
            {
                clsConnection objcnn = new clsConnection();
                blnIsSuccessful = objcnn.GetConnectionString(ref strConnectionString);
                SqlConnection objConnection = new SqlConnection(strConnectionString);

                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                strSQLString = "spDeleteByFKForPlannedResourceByUser";
                objSQLCommand.CommandText = strSQLString;
                objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                objSQLCommand.Connection = objConnection;
                using (objConnection)
                {
                    objConnection.Open();

                    // we are not using a data adaptor Update() here - we are using ExecuteNonQuery for deletes
                    intResult = objSQLCommand.ExecuteNonQuery();
                    if (intResult == 0)
                    {
                        blnIsSuccessful = false;
                    }
                    objConnection.Close();
                }
            }
            catch (SqlException SqlExc)
            {
                blnIsSuccessful = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnIsSuccessful = false;
                throw Exc;
            }
            return blnIsSuccessful;
        }
        #endregion

    }
}
