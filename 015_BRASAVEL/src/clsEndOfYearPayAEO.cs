using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;
using System.Collections.Generic;


namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALEndOfYearPayAEO for end-of-year pension pay rows. It
    /// follows the same pattern as clsEYU: no fields, a new DAL object per call, a boolean result,
    /// and exceptions rethrown to the caller.
    /// </summary>
    public class clsEndOfYearPayAEO
    {
        //method GetEndOfYearPayAEORow - requires 2 parameters -default value=0 (to prove primary key dataset from calling client) as an integer, 
        //we also requires a datatable passed in so in the end we return that to the calling client, - this method returns a boolean (successful result), 
        //goal with this is : return the single row to the calling client, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool GetEndOfYearPayAEORow(int vintPK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // SelectRow's result is returned as it stands. The catch blocks set false but then
            // rethrow, so false never reaches the caller through an exception path.
            try
            {
                //since we are returning a single object, we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back on that object
                //so, fill the datatable by calling the SELECT row method passing in the vintPK as the primary key reference for the object we are 
                //filling the datatable with
                blnSuccess = objDALEndOfYearPayAEO.SelectRow(vintPK, ref rdtEndOfYearPayAEO);
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end GetEndOfYearPayAEORow method

        //method GetEndOfYearPayAEORows - requires 1 parameter -a datatable passed in so in the end we return that to the calling client, 
        //this method returns a boolean (successful result) goal with this is : return multiple row results to the calling client, 
        //attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool GetEndOfYearPayAEORows(ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // Loads all rows into rdtEndOfYearPayAEO by ref; the DAL decides whether the table is
            // cleared first or added to.
            try
            {
                //since we are returning result row results, we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back on that object
                //so, fill the datatable by calling the SELECT rows method 
                blnSuccess = objDALEndOfYearPayAEO.SelectRows(ref rdtEndOfYearPayAEO);
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end GetEndOfYearPayAEORows (multiple rows) method

        //method DeleteEndOfYearPayAEORow - requires parameter passed for the Primary Key (VintPK), returns boolean (successful result) goal with this is : 
        //delete 1 selected row, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteEndOfYearPayAEORow(int vintPK)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // The primary key goes to DeleteRow without any range check, and the DAL's boolean
            // decides the result.
            try
            {
                //since we are attempting a delete on the match on the primary key value, call the delete row method, pass in the primary key
                //value to the DAL and return true/false
                blnSuccess = objDALEndOfYearPayAEO.DeleteRow(vintPK);
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end DeleteEndOfYearPayAEORow method

        //method DeleteEndOfYearPayAEORows - requires no parameters, returns boolean (successful result) goal with this is : 
        //delete all rows, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteEndOfYearPayAEORows()
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // Deletes every pension pay row through a single unfiltered DAL call, with nothing at
            // this layer to prevent or confirm it.
            try
            {
                //since we are attempting to delete all records, we call the delete all rows method and return true/false
                blnSuccess = objDALEndOfYearPayAEO.DeleteRows();
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end DeleteEndOfYearPayAEORows method

        //method InsertRow - requires unvalidated datatable row passed in for the Primary Key (VarEndOfYearPayAEORow - as well as the PK from the primary table 
        //in case we need to pass it back to the calling client), returns boolean (successful result) goal with this is : 
        //validate the row, THEN insert the row, attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            //setup an instance of clsEndOfYearPayAEOValidate for use with validating the row information
            clsEndOfYearPayAEOValidate objValidate = new clsEndOfYearPayAEOValidate();

            // When ValidateEndOfYearPayAEO returns false, no insert is attempted and
            // rintPKRowJustInserted is left unchanged. Any messages end up in the caller's
            // rlsBLLMessage list.
            try
            {
                //Validate the row we are wanting to ADD by calling the Validate method, passing in the row, and return any result
                //if it is good, then we can insert 
                if (objValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, 
                    ref rlsBLLMessage))
                {
                    //since the data is valid, now we call the insert row method, pass in the data, and update the primary key value on the incoming 
                    //parameter (rintPrimaryKeyValueJustInserted), and return true/false
                    blnSuccess = objDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    //since the data is not valid, then we need to return this as a failure to the calling client
                    blnSuccess = false;
                }

            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end InsertRow method

        // An overload of the InsertRow method - same result as the regular InsertRow method above - but specifically used for Transactions
        public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            //setup an instance of clsEndOfYearPayAEOValidate for use with validating the row information
            clsEndOfYearPayAEOValidate objValidate = new clsEndOfYearPayAEOValidate();

            // Validates first, then inserts using the caller's connection and transaction. Commit
            // and rollback stay with the caller, including after a validation failure, which
            // returns false without touching the transaction.
            try
            {
                //since we are wanting to ADD, first Validate the row we are wanting to ADD by calling the Validate method, passing in the row,
                //and return any result
                //if it is good, then we can insert 
                if (objValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, 
                    ref rlsBLLMessage))
                {
                    //same as above, except we are using the same SQL connection and Transaction as created by a parent object

                    //since the data is valid, now we call the insert row method, pass in the data, and update the primary key value on the incoming 
                    //parameter (rintPrimaryKeyValueJustInserted) - as well as pass in the SQLConnection and SQLTransaction, and return true/false
                    blnSuccess = objDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //since the data is not valid, then we need to return this as a failure to the calling client
                    blnSuccess = false;
                }

            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end InsertRow Transactional method

        //method UpdateRow - requires unvalidated datatable row passed in for the Primary Key (VarEndOfYearPayAEORow), returns boolean (successful result) goal with this is : 
        //validate the row, THEN update the row, attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            //setup an instance of clsEndOfYearPayAEOValidate for use with validating the row information
            clsEndOfYearPayAEOValidate objValidate = new clsEndOfYearPayAEOValidate();

            // The DAL update runs only after ValidateEndOfYearPayAEO returns true; otherwise false
            // is returned with no database call.
            try
            {
                //Validate the row we are wanting to UPDATE by calling the Validate method, passing in the row, and return any result
                //if it is good, then we can update 
                if (objValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, 
                    ref rlsBLLMessage))
                {
                    //since the data is valid, now we call the update row method, pass in the data, and return true/false
                    blnSuccess = objDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO);
                }
                else
                {
                    //since the data is not valid, then we need to return this as a failure to the calling client
                    blnSuccess = false;
                }

            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end UpdateRow method

        // An overload of the UpdateRow method - same result as the regular UpdateRow method above - but specifically used for Transactions
        public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            //setup an instance of clsEndOfYearPayAEOValidate for use with validating the row information
            clsEndOfYearPayAEOValidate objValidate = new clsEndOfYearPayAEOValidate();

            // Validate, then update inside the caller's transaction. This method never ends the
            // transaction or releases the connection.
            try
            {
                //since we are wanting to UPDATE, first Validate the row by calling the Validate method, passing in the row, and 
                //return any result
                //if it is good, then we can update 
                if (objValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    //same as above, except we are using the same SQL connection and Transaction as created by a parent object

                    //since the data is valid, now we call the update row method, pass in the data - as well as pass in the SQLConnection and 
                    //SQLTransaction, and return true / false
                    blnSuccess = objDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    //since the data is not valid, then we need to return this as a failure to the calling client
                    blnSuccess = false;
                }

            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        // end UpdateRow method

        //method SaveRow - requires unvalidated datatable row passed in for the Primary Key (VarEndOfYearPayAEORow - as well as the PK from the primary table 
        //in case we need to pass it back to the calling client), returns boolean (successful result)
        //goal with this is : 
        //Insert or Update as appropriate, attempts action - at the end we return (a boolean)
        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool SaveRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //notice that unlike an Insert / Update, we DO NOT do a preemptive validation
            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // No validation here: rlsBLLMessage is untouched. A key of lngPKEndOfYearPayAEO above
            // 0 updates; 0 or below inserts, and only an insert passes rintPKRowJustInserted to
            // the DAL.
            try
            {
                //an existing primary key means update, otherwise insert
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    //Update the row
                    blnSuccess = objDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO);

                }
                else
                {
                    //Insert the row
                    blnSuccess = objDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
                }
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        //end SaveRow method

        // An overload of the SaveRow method - same result as the regular SaveRow method above - but specifically used for Transactions
        public bool SaveRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;


            //notice that unlike an Insert / Update, we DO NOT do a preemptive validation
            //setup an instance of clsDALEndOfYearPayAEO 
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // Same rule as the plain SaveRow, with a key above 0 updating and otherwise inserting,
            // run through the caller's connection and transaction. Nothing is validated or
            // committed here.
            try
            {
                //same as the method above, except we are using the same SQL connection and Transaction as created by a parent object
                //an existing primary key means update, otherwise insert
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    //Update the row using the transaction
                    blnSuccess = objDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);

                }
                else
                {
                    //Insert the row using the transaction
                    blnSuccess = objDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        //end TRANSACTIONAL SaveRow method

        ///////////////////////////////////////////////////////////////////////////////////
        //Method call checkings restricted to: FindByFKEmployeeAEO
        //method FindByForeignKeyValues - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires an empty datatable ref that will be transfered outgoing, 
        //returns a boolean - a successful result (true - found data) and return the datatable with the found data.

        //I should say that I know I will be passing on all excecution errors
        public bool GetRowsByFKEmployeeAEO(int vintFK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // The employee key is passed to SelectByFKEmployeeAEO unchecked. Rows come back
            // through rdtEndOfYearPayAEO by ref, and the boolean is the DAL's result.
            try
            {
                //we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back
                //so, fill the datatable by calling the SELECT by foreign key method passing in the int value - the integer value must be the 
                //column name in the tblFK table("tblEndOfYearPayAEO" - last column - FKEmployeeAEO))
                //in the DAL, we target the name of the column in the tblFK table - call the tblFK=="tblEndOfYearPayAEO"; the col name=="FKEmployeeAEO" and return what it 
                //finds with the value of 'vintFK' (integer)
                blnSuccess = objDALEndOfYearPayAEO.SelectByFKEmployeeAEO(vintFK, ref rdtEndOfYearPayAEO);


            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        //end GetRowsByFKEmployeeAEO method

        //Since we have multiple Find methods, we may have multiple delete methods - SAME NAMING PROTOCOL, but the 2nd through Xth 
        //methods MUST have a suffix identifying the method

        //method DeleteRowByFKEmployeeAEO - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires the call to DAL "tblEndOfYearPayAEO" to pass in the integer value
        //returns a boolean - a successful delete result if (true - deleted records)
        //one main difference: the scope variable for the actual parameter passed in is fixed in the DAL, column CAN/MUST be changed in the BLL

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteRowsByFKEmployeeAEO(int vintFK)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEndOfYearPayAEO
            clsDALEndOfYearPayAEO objDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();

            // Removes all pension pay rows for one employee key in a single DAL call, outside any
            // caller transaction.
            try
            {
                //since we are wanting to do a delete, call the DAL class - delete method accordingly - pass in the value
                //for the DAL to target for the row's tblFK "tblEndOfYearPayAEO" and the column is "FKEmployeeAEO"
                //and return what it finds with the value of 'vintFK' (integer) and return true / false
                //if true, then do the delete, otherwise, keep what is there..
                blnSuccess = objDALEndOfYearPayAEO.DeleteByFKEmployeeAEO(vintFK);
            }
            //catch any SQL execution errors
            catch (SqlException SQLexc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the DAL to the BLL to the UI
                throw SQLexc;
            }
            //catch any general execution errors
            catch (System.Exception Exc)
            {
                //since the above code failed, then we need to return this catch result to the calling client
                //set the result to false
                blnSuccess = false;

                //throw this exeception from the BLL to the UI
                throw Exc;
            }

            //return the results (as per the beginning of this method)
            return blnSuccess;
        }
        //end DeleteRowsByFKEmployeeAEO method
    }
}
