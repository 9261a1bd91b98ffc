using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    public partial class clsDALPay
    {
        
        #region SelectPayForPayStatusOpenandPaidByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenandPaidByPayBackProcessFirst for one
        /// employee key. It returns true when the table holds rows and GetConnectionString returned
        /// true; every exception is rethrown to the caller. The other selectors in this class share
        /// this body and differ only in the procedure name, so a change to these steps has to be
        /// repeated in each.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is open and paid for an existing record.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                // With CommandType.StoredProcedure, this text must name the procedure exactly as
                // it exists in the database, and @lngFK must match its parameter name. A mismatch
                // in either raises a SqlException at ExecuteReader, not at Open.
                strErrMsg = "spSelectPayForPayStatusOpenandPaidByPayBackProcessFirst"; // The procedure that selects a pay for pay status open and paid by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // DataTable.Load adds to the rows rdtPay already holds instead of clearing it
                    // first. With the default LoadOption.PreserveChanges, an incoming row whose
                    // primary key matches an existing row updates that row rather than adding a new
                    // one. Load reads the whole first result set, so it must finish while the
                    // connection is still open.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    // Rows.Count also counts rows the caller passed in. For example, a table that
                    // arrives with 2 rows, filled by a procedure that returns 0 rows, still has a
                    // count of 2 and keeps the earlier value. An empty table with 0 rows returned
                    // gives false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    // Close comes after Load because the reader needs the open connection until all
                    // its rows are read.
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            // The result starts as the GetConnectionString return value, and only the row check
            // can set it to false. A true result therefore needs both a true from
            // GetConnectionString and at least one row in rdtPay.
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusClosedByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusClosedByPayBackProcessFirst for one employee
        /// key. It returns true only when rows are present and GetConnectionString returned true;
        /// failures are rethrown as exceptions.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay for given employee has status closed.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusClosedByPayBackProcessFirst"; // The procedure that selects a pay for pay status closed 
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows from the procedure are merged into whatever rdtPay already holds. Pass an
                    // empty table if the return value is meant as found or not found.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusClosedByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusSupersededByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSupersededByPayBackProcessFirst for one
        /// employee key. False means no rows or a false from GetConnectionString; errors are
        /// rethrown.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay for given employee has status superseded.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSupersededByPayBackProcessFirst"; // The procedure that selects a pay for pay status superseded 
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows are added to any rows already in rdtPay, and rows with a matching primary
                    // key are merged. The count below covers both.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSupersededByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessFirst for one
        /// employee key. True needs at least one row and a true from GetConnectionString;
        /// exceptions propagate.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is saved and employee data has been changed for an existing record.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessFirst"; // The procedure that selects a pay for saved and emp changed by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load keeps earlier rows in rdtPay, so the count below reflects them as well as
                    // the rows this procedure returns.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessFirst
        /// for one employee key. The return value and error handling match the other selectors in
        /// this class.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is saved and
            //            emp pay frequency has been changed for an existing record.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessFirst"; // The procedure that selects a pay for pay status saved and emp pay freq changed by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows merge into the existing contents of rdtPay. An empty table going in gives a
                    // count that comes from this procedure alone.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndPayParamChangedByPayBackProcessFirst
        /// for one employee key. It returns true on rows found with a true GetConnectionString
        /// result; exceptions propagate.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay for status is saved and pay param has been changed for an existing recordd.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndPayParamChangedByPayBackProcessFirst"; // The procedure that selects a pay for pay status saved and pay param changed by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Earlier rows in rdtPay survive this load and count toward the check below.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenedandBackProcessedByPayBackProcessFirst for
        /// one employee key. False means an empty table or a false from GetConnectionString; errors
        /// are rethrown.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is opened and back processed for an existing record.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenedandBackProcessedByPayBackProcessFirst"; // The procedure that selects a pay for pay status opened and back processed by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // rdtPay is appended to, not replaced. The row check below sees old and new rows
                    // together.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFist - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from
        /// spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByPayBackProcessFirst for one
        /// employee key. The return value and exceptions follow the same rules as the other
        /// selectors.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay freq is not advance but pay period is the next
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByPayBackProcessFirst"; // The procedure that selects a pay for the next pay period when pay freq is not advance by back process first
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows from the procedure join any rows rdtPay already holds before the count is
                    // taken.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst - overload (4 of 4)

        
        #region SelectPayForPayStatusNoneByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusNoneByPayBackProcessPrevious for one employee
        /// key. True needs rows in the table and a true from GetConnectionString; exceptions
        /// propagate.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is none for the previous period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusNoneByPayBackProcessPrevious"; // The procedure that selects a pay for pay status none by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load merges into rdtPay. A table reused from an earlier call keeps those rows
                    // and can turn an empty result into true.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusNoneByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusOpenedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenedByPayBackProcessPrevious for one employee
        /// key. An empty table or a false from GetConnectionString gives false; errors are
        /// rethrown.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is opened for the previous period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status opened by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows already in rdtPay remain after this load and are included in the count
                    // below.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenedByFKPayBackProcessPrevious - overload (4 of 4)

         #region SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenandPaidByPayBackProcessPrevious for one
        /// employee key. The return value and error handling match the First variant apart from the
        /// procedure name.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is open and paid for the previous period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenandPaidByPayBackProcessPrevious"; // The procedure that selects a pay for pay status open and paid by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // The procedure's rows are merged into rdtPay. Rows matching an existing primary
                    // key update that row instead of adding one.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusClosedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusClosedByPayBackProcessPrevious for one employee
        /// key. It returns true on rows found with a true GetConnectionString result; exceptions
        /// propagate.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format for the previous issued period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusClosedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status closed by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // rdtPay is not cleared here, so the row check covers earlier contents as well.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusClosedByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusSupersededByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSupersededByPayBackProcessPrevious for one
        /// employee key. False means no rows or a false from GetConnectionString.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format for the previous issued period
            //            Pay status is superseded.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSupersededByPayBackProcessPrevious"; // The procedure that selects a pay for pay status superseded by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load appends to rdtPay. Pass an empty table to read the result as found or not
                    // found.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSupersededByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessPrevious for
        /// one employee key. The row selection is decided inside the procedure; this method only
        /// passes the key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select  tblPay fields in DataTable format for pay status savedandempchanged for the previous period
            //            The record is selected by FK of tblEmployee, Status - Saved and tblEmployee.DateLastChange > tblPay.DateTimeExtracted
            //            All tblEmployee fields and fields from tblPay are selected

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status saved and emp changed by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows returned here are added to any rows rdtPay already holds before the count.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from
        /// spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessPrevious for one
        /// employee key. The employee key is the only parameter; the selection itself is decided
        /// inside the procedure.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is saved and
            //            emp pay frequency has been changed for the previous pay period
            //            The record is selected by FK of tblEmployee, Status - Saved and tblEmployee.DateLastChange > tblPay.DateTimeExtracted
            //            All tblEmployee fields and fields from tblPay are selected

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status saved and emp pay freq changed by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Earlier rows in rdtPay count toward the check below together with this
                    // procedure's rows.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndPayParamChangedByPayBackProcessPrevious
        /// for one employee key. True needs rows and a true from GetConnectionString; exceptions
        /// propagate.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblpay fields in DataTable format when pay for status is saved and pay param has been changed.
            //            The record is selected by FK of tblEmployee for previous pay period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndPayParamChangedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status saved and pay param changed by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load merges into rdtPay, so the count that follows is the table's total, not
                    // this call's.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious - overload (4 of 4)

          #region SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenedandBackProcessedByPayBackProcessPrevious
        /// for one employee key. Any filter on back processing is applied inside the procedure, not
        /// here.
        /// </summary>
        public bool SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select  tblPay fields in DataTable format for pay status opened and backprocessed for previous period
            //            The record is selected by FK of tblEmployee and where tblPay.DateTimeBackProcess Is Not Null
            //            All tblEmployee fields and fields from tblPay are selected

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenedandBackProcessedByPayBackProcessPrevious"; // The procedure that selects a pay for pay status opened and back processed by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // rdtPay keeps its existing rows, and the row check sees the combined total.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from
        /// spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByPayBackProcessPrevious for one
        /// employee key. The return value and error handling match the other selectors in this
        /// class.
        /// </summary>
        public bool SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay freq is not advance but pay period is the next
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByPayBackProcessPrevious"; // The procedure that selects a pay for the next pay period when pay freq is not advance by back process previous
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows are merged into rdtPay rather than replacing it, so the count below
                    // includes earlier rows.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious - overload (4 of 4)

        
        #region SelectPayForPayStatusNoneByFKPayBackProcessBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusNoneByPayBackProcessNext for one employee key.
        /// An empty table or a false from GetConnectionString gives false; errors are rethrown.
        /// </summary>
        public bool SelectPayForPayStatusNoneByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is none for the next period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusNoneByPayBackProcessNext"; // The procedure that selects a pay for pay status none by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Existing rows in rdtPay stay and count toward the result of the check below.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusNoneByFKPayBackProcessNext - overload (4 of 4)

        
        #region SelectPayForPayStatusOpenedByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenedByPayBackProcessNext for one employee
        /// key. True needs rows and a true from GetConnectionString.
        /// </summary>
        public bool SelectPayForPayStatusOpenedByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is opened for the next period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenedByPayBackProcessNext"; // The procedure that selects a pay for pay status opened by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load adds to rdtPay. A reused table can report true even when this procedure
                    // returns nothing.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenedByFKPayBackProcessNext - overload (4 of 4)

         #region SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusOpenandPaidByPayBackProcessNext for one
        /// employee key. The return value and exceptions follow the same rules as the First and
        /// Previous variants.
        /// </summary>
        public bool SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format for the next period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusOpenandPaidByPayBackProcessNext"; // The procedure that selects a pay for pay status open and paid by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // The procedure's rows join those already in rdtPay before the count is taken.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext - overload (4 of 4)

        
        #region SelectPayForPayStatusClosedByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusClosedByPayBackProcessNext for one employee
        /// key. False means no rows or a false from GetConnectionString; errors are rethrown.
        /// </summary>
        public bool SelectPayForPayStatusClosedByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is closed for the next period
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusClosedByPayBackProcessNext"; // The procedure that selects a pay for pay status closed by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // rdtPay is not emptied first, so earlier rows are part of the count below.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusClosedByFKPayBackProcessNext - overload (4 of 4)

        
        #region SelectPayForPayStatusSupersededByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSupersededByPayBackProcessNext for one employee
        /// key. It returns true on rows found with a true GetConnectionString result.
        /// </summary>
        public bool SelectPayForPayStatusSupersededByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format for the next period
            //            Pay status is superseded.
            //            The record is selected by FK of tblEmployee and is existing in tblPay

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSupersededByPayBackProcessNext"; // The procedure that selects a pay for pay status superseded by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Rows are merged into rdtPay, and the check below sees old and new rows together.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSupersededByFKPayBackProcessNext - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessNext for one
        /// employee key. The procedure applies the status and change filters; this method passes
        /// only the key.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select  tblPay fields in DataTable format for pay status savedandempchanged for the next period
            //            The record is selected by FK of tblEmployee, Status - Saved and tblEmployee.DateLastChange > tblPay.DateTimeExtracted
            //            All tblEmployee fields and fields from tblPay are selected

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpChangedByPayBackProcessNext"; // The procedure that selects a pay for pay status saved and emp changed by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Load appends to rdtPay. Pass an empty table for a found or not found answer.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext - overload (4 of 4)

        
        #region SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext - overload (4 of 4)

        /// <summary>
        /// Fills rdtPay from spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessNext
        /// for one employee key. The return value and error handling match the other selectors in
        /// this class.
        /// </summary>
        public bool SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK,
                                                    ref dstPay.tblPayDataTable rdtPay)
        {
            //INPUT     : integer - vintFK - FK of the employee record in tblEmployee 
            //OUTPUT    : ByRef datatable- dtt(dstPay)(tblPay)
            //RETURN    : boolean
            //PURPOSE   : Select tblPay fields in DataTable format when pay status is saved and
            //            emp pay frequency has been changed for the next pay period
            //            The record is selected by FK of tblEmployee, Status - Saved and tblEmployee.DateLastChange > tblPay.DateTimeExtracted
            //            All tblEmployee fields and fields from tblPay are selected

            #region Declarations
            bool blnRetValue = true;
            string strErrMsg = "";
            string sqlConnect = "";
            #endregion

            try
            {
                //Instantiate a connection object
                clsConnection objClsConnection = new clsConnection();

                //call the GetConnectionString function to populate the string 'sqlConnect'
                blnRetValue = objClsConnection.GetConnectionString(ref sqlConnect);

                //create a connection
                SqlConnection DataConnection = new SqlConnection(sqlConnect);

                //create a sqlcommand
                SqlCommand Command1 = new SqlCommand();

                //tells the sqlcommand object that the sql statement to come is a stored procedure
                Command1.CommandType = CommandType.StoredProcedure;
                strErrMsg = "spSelectPayForPayStatusSavedAndEmpPayFreqChangedByPayBackProcessNext"; // The procedure that selects a pay for pay status saved and emp pay freq changed by back process next
                Command1.CommandText = strErrMsg;  //the command object runs this sproc
                //specify the parameter(s) for the sproc
                Command1.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK; // The FK of the employee to whom the pay period belongs

                //ties the command object to the connection
                Command1.Connection = DataConnection;

                //open the connection
                DataConnection.Open();
                try
                {
                    // Existing rows in rdtPay are kept and counted along with this procedure's rows.
                    rdtPay.Load(Command1.ExecuteReader()); // Execute the proc and load the data table

                    if (rdtPay.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }
                }
                finally
                {
                    DataConnection.Close();
                }
            }
            catch (SqlException exp)
            {
                blnRetValue = false;
                throw exp;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;
        }
        #endregion SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext - overload (4 of 4)

    }
}
