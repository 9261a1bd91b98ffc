using System;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
     /// <summary>
    /// This class calls all the SELECT,INSERT,UPDATE, DELETE Procedures for PayASPP
    /// </summary>
    public class clsDALPayASPP
    {

        #region SelectByPK
        /// <summary>
        /// This procedure Selects PayASPP
        /// </summary>
        /// <param name="vintPK">integer</param>
        /// <param name="rdtPayASPP">PayASPP Datatable reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRow(int vintPK, ref dstPayASPP.tblPayASPPDataTable rdtPayASPP) // pass in your stuff here
        {
            // Starts true and ends false for a failed connection string lookup or an empty result;
            // every other failure is thrown.
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                // The lookup's result is kept, but the connection is still built and opened, so a
                // bad string fails at Open.
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelect1PayASPP";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                //hard code the primary key
                cmdDB.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                // The connection is disposed when the using block exits, even if Load throws.
                cnnDB.Open();
                //Load the DataTable
                rdtPayASPP.Load(cmdDB.ExecuteReader());
                // A missing key is reported as false, not as an exception.
                if (rdtPayASPP.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                // Rethrowing the caught variable resets the stack trace to this line.
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;

        }
        #endregion
        #region SelectAllRow
        /// <summary>
        /// This procedure Selects PayASPP collection
        /// </summary>
        /// <param name="rdtPayASPP">A DataTable reference passed in by the UI/NEII</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectRows(ref dstPayASPP.tblPayASPPDataTable rdtPayASPP) // pass in your stuff here
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelectAllPayASPP";
                cmdDB.CommandText = strSpName;

                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPayASPP.Load(cmdDB.ExecuteReader());
                // Load merges into any rows already in the table, so a table that is not cleared
                // first never reports empty here.
                if (rdtPayASPP.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;

        }
        #endregion

        #region Delete Procedures
        /// <summary>
        /// deletes a single row of data from the table PayASPP
        /// </summary>
        /// <param name="vintPK">integer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean DeleteRow(int vintPK)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            // If the procedure sets NOCOUNT ON, the count is -1 and the call reports success.
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDelete1PayASPP";
                cmdDB.CommandText = strSpName;
                cmdDB.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // Zero rows affected, meaning no row with this key, returns false.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        /// <summary>
        /// This Procedure Deletes all PayASPP
        /// </summary>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public bool DeleteRows()
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDeleteAllPayASPP";
                cmdDB.CommandText = strSpName;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // Deleting from an already empty table returns false.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion

        #region Insert Procedures
        /// <summary>
        /// inserts a single new record into the table PayASPP
        /// </summary>
        /// <param name="vdrPayASPP">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rintPKRowJustInserted">PayASPP reference for PK of the record recently added</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean InsertRow(dstPayASPP.tblPayASPPRow vdrPayASPP, ref int rintPKRowJustInserted)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            // Builds the insert parameters from the typed row; the mode picks the insert parameter
            // set.
            clsDALPayASPPParameter clsDALParameterObj = new clsDALPayASPPParameter();
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spInsertPayASPP";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsDALParameterObj.SetParameter(ref cmdDB, vdrPayASPP, DORVAVO.clsEnum.enmSQLOperation.Insert);
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //run the scalar, return value is the PK of the inserted Record
                rintPKRowJustInserted = (int)cmdDB.ExecuteScalar();
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// inserts a single new record into the table PayASPP
        /// </summary>
        /// <param name="vdrPayASPP">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rintPKRowJustInserted">Integer reference for PK of the record recently added</param>
        /// <param name="rcnn">SQLConnection reference passed in from UI/BUS Layer</param>
        /// <param name="rtrn">Transaction reference passed in from UI/BUS layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean InsertRow(dstPayASPP.tblPayASPPRow vdrPayASPP, ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload runs inside the caller's open connection and transaction and leaves
            // opening, committing and closing to the caller.
            Boolean blnRtn = true;
            string strSpName = "";
            clsDALPayASPPParameter clsDALParameterObj = new clsDALPayASPPParameter();
            try
            {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spInsertPayASPP";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsDALParameterObj.SetParameter(ref cmdDB, vdrPayASPP, DORVAVO.clsEnum.enmSQLOperation.Insert);
                // The connection must already be open, because no Open call is made here.
                cmdDB.Connection = rcnn;
                // Must be the transaction that is active on that connection, or SqlCommand refuses
                // to execute.
                cmdDB.Transaction = rtrn;
                //run the scalar, return value is the PK of the inserted Record
                rintPKRowJustInserted = (int)cmdDB.ExecuteScalar();
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion

        #region Update Procedures
        /// <summary>
        /// updates a single row of data for the table PayASPP
        /// </summary>
        /// <param name="vdrPayASPP">Typed DataRow reference passed in by the UI layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean UpdateRow(dstPayASPP.tblPayASPPRow vdrPayASPP)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            int rowsAffected = 0;
            // Update mode lets the parameter builder include the key that selects the row.
            clsDALPayASPPParameter clsUpdateParameterObj = new clsDALPayASPPParameter();
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify our stored procedure name
                strSpName = "spUpdatePayASPP";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsUpdateParameterObj.SetParameter(ref cmdDB, vdrPayASPP, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmdDB.Connection = cnnDB;
                //fill the table
                cnnDB.Open();
                // A key that matches nothing gives zero and a false return, not an exception.
                rowsAffected = cmdDB.ExecuteNonQuery();
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        /// <summary>
        /// updates a single row of data for the table PayASPP
        /// </summary>
        /// <param name="vdrPayASPP">Typed DataRow reference passed in by the UI layer</param>
        /// <param name="rcnn">SQLConnection reference passed in from UI/BUS Layer</param>
        /// <param name="rtrn">Transaction reference passed in from UI/BUS layer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean UpdateRow(dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            // Uses the caller's connection and transaction, so the change holds only if the caller
            // commits.
            int rowsAffected = 0;
            clsDALPayASPPParameter clsUpdateParameterObj = new clsDALPayASPPParameter();
            try
            {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify our stored procedure name
                strSpName = "spUpdatePayASPP";
                cmdDB.CommandText = strSpName;
                //add the variables into your connection
                clsUpdateParameterObj.SetParameter(ref cmdDB, vdrPayASPP, DORVAVO.clsEnum.enmSQLOperation.Update);
                cmdDB.Connection = rcnn;
                cmdDB.Transaction = rtrn;
                //fill the table
                rowsAffected = cmdDB.ExecuteNonQuery();
                // False here leaves the caller's transaction open; the caller decides whether to
                // roll back.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion
        #region SelectByFKPay
        /// <summary>
        /// This Procedure Selects a row(s) from PayASPP by FKPay which bring back all PayASPP set for a pay.   
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <param name="rdtPayASPP">PayASPP Table Reference</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean SelectByFKPay(int vintFK, ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            Boolean blnRtn = true;
            string strSpName = ""; //for error processing 

            string strConnection = ""; //for error processing 

            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                cmdDB.CommandType = CommandType.StoredProcedure;
                strSpName = "spSelectByFKForPayASPPByPay";
                cmdDB.CommandText = strSpName;

                // Create appropriate parameters
                cmdDB.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;


                //add them to the command object
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                //Load the DataTable
                rdtPayASPP.Load(cmdDB.ExecuteReader());
                // A pay with no detail rows returns false, which is indistinguishable by return
                // value from a bad key.
                if (rdtPayASPP.Rows.Count == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }

            catch (SqlException SQLex)  //incase of a sql exception, throw back to the UI layer
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception e) //throw back to the UI layer
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion



        #region Delete Procedures
        /// <summary>
        /// deletes row(s) of data from the table PayASPP by FKPay which removes all PayASPP Rows for a specific pay.   
        /// </summary>
        /// <param name="vintFK">integer</param>
        /// <returns>True or False</returns>
        /// <methodical>Complete</methodical>
        public Boolean DeleteByFKPay(int vintFK)
        {
            Boolean blnRtn = true;
            string strSpName = "";
            string strConnection = "";
            int rowsAffected = 0;
            try
            {
                clsConnection clsDataConnect = new clsConnection();
                blnRtn = clsDataConnect.GetConnectionString(ref strConnection);
                using (SqlConnection cnnDB = new SqlConnection(strConnection))
                {
                SqlCommand cmdDB = new SqlCommand();
                //specify a stored procedure
                cmdDB.CommandType = CommandType.StoredProcedure;
                //specify the stored procedure name
                strSpName = "spDeleteByFKForPayASPPByPay";
                cmdDB.CommandText = strSpName;
                // Removes every detail row for the pay in one call; any count above zero counts as
                // success.
                cmdDB.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();
                rowsAffected = cmdDB.ExecuteNonQuery();
                // A pay that had no detail rows returns false, so callers clearing details before
                // deleting a pay should not treat false as an error.
                if (rowsAffected == 0)
                {
                    blnRtn = false;
                }
                cnnDB.Close();
                }
            }
            //incase of a sql exception, throw back to the UI layer
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            //catch logical stuff here
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
        #endregion
    }
}
