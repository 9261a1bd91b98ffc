using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Data.SqlClient;
using System.Collections.Generic;


namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALEYU for year-end tax rows. It holds no state between
    /// calls: every method builds its own DAL object and, where needed, its own validator, so
    /// concurrent callers share nothing through this class. Every public method reports a plain
    /// outcome as a boolean and lets exceptions escape to the caller.
    /// </summary>
    public class clsEYU
    {
        /// <summary>
        /// The constructor does nothing. Instances carry no fields, so one instance can be reused
        /// for any number of calls or discarded after each one.
        /// </summary>
        public clsEYU()
        {
        }


        //method GetEYURow - requires 2 parameters -default value=0 (to prove primary key dataset from calling client) as an integer, 
        //we also requires a datatable passed in so in the end we return that to the calling client, - this method returns a boolean (successful result), 
        //goal with this is : return the single row to the calling client, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool GetEYURow(int vintPK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // The boolean returned is whatever SelectRow reports; this layer adds no check of its
            // own on the row count. On an exception, blnSuccess is set to false but never
            // returned, because both catch blocks rethrow. Callers must therefore handle
            // exceptions, not only a false result.
            try
            {
                //since we are returning a single object, we will need to find the datatable that is a blank datatable and fill it with the data we 
                // want back on that object
                //so, fill the datatable by calling the SELECT row method passing in the vintPK as the primary key reference for the object we are 
                //filling the datatable with
                blnSuccess = objDALEYU.SelectRow(vintPK, ref rdtEYU);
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
        // end GetEYURow method

        //method GetEYURows - requires 1 parameter -a datatable passed in so in the end we return that to the calling client, 
        //this method returns a boolean (successful result) goal with this is : return multiple row results to the calling client, 
        //attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool GetEYURows(ref dstEYU.tblEYUDataTable rdtEYU)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Returns SelectRows' result unchanged. rdtEYU is passed by ref, so the DAL may fill
            // the caller's table or hand back a different instance; callers should read the table
            // from the variable after the call.
            try
            {
                //since we are returning result row results, we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back on that object
                //so, fill the datatable by calling the SELECT rows method 
                blnSuccess = objDALEYU.SelectRows(ref rdtEYU);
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
        // end GetEYURows (multiple rows) method

        //method DeleteEYURow - requires parameter passed for the Primary Key (VintPK), returns boolean (successful result) goal with this is : 
        //delete 1 selected row, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteEYURow(int vintPK)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Only DeleteRow's own result decides the return value. A key of zero or a negative
            // key is passed through unchecked, so how such values are handled depends wholly on
            // the DAL.
            try
            {
                //since we are attempting a delete on the match on the primary key value, call the delete row method, pass in the primary key
                //value to the DAL and return true/false
                blnSuccess = objDALEYU.DeleteRow(vintPK);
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
        // end DeleteEYURow method

        //method DeleteEYURows - requires no parameters, returns boolean (successful result) goal with this is : 
        //delete all rows, attempts action - at the end we return (a boolean)

        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteEYURows()
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // This removes every tblEYU row through a single DAL call, with no filter and no
            // confirmation at this layer. A false result or an exception is the only sign that
            // rows were not removed.
            try
            {
                //since we are attempting to delete all records, we call the delete all rows method and return true/false
                blnSuccess = objDALEYU.DeleteRows();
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
        // end DeleteEYURows method

        //method InsertRow - requires unvalidated datatable row passed in for the Primary Key (VarEYURow - as well as the PK from the primary table in case we need to pass it back to the calling client), returns boolean (successful result) goal with this is : 
        //validate the row, THEN insert the row, attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool InsertRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            //setup an instance of clsEYUValidate for use with validating the row information
            clsEYUValidate objValidate = new clsEYUValidate();

            // Validation must run first: if ValidateEYU returns false, the DAL is never called, so
            // no insert happens and rintPKRowJustInserted keeps whatever value the caller passed
            // in. rlsBLLMessage is shared by ref, so messages the caller already holds, plus any
            // the validator adds, stay with the caller after the call.
            try
            {
                //Validate the row we are wanting to ADD by calling the Validate method, passing in the row, and return any result
                //if it is good, then we can insert 
                if (objValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    //since the data is valid, now we call the insert row method, pass in the data, and update the primary key value on the incoming 
                    //parameter (rintPrimaryKeyValueJustInserted), and return true/false
                    blnSuccess = objDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted);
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
        public bool InsertRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            //setup an instance of clsEYUValidate for use with validating the row information
            clsEYUValidate objValidate = new clsEYUValidate();

            // Same order as the plain insert, validate then insert, but the caller's connection
            // and transaction are handed to the DAL. Nothing here commits, rolls back, closes or
            // disposes them, so the caller owns the outcome of the whole transaction. If
            // validation fails, the transaction is left untouched and it is up to the caller to
            // decide whether to roll back.
            try
            {
                //since we are wanting to ADD, first Validate the row we are wanting to ADD by calling the Validate method, passing in the row,
                //and return any result
                //if it is good, then we can insert 
                if (objValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    //same as above, except we are using the same SQL connection and Transaction as created by a parent object

                    //since the data is valid, now we call the insert row method, pass in the data, and update the primary key value on the incoming 
                    //parameter (rintPrimaryKeyValueJustInserted) - as well as pass in the SQLConnection and SQLTransaction, and return true/false
                    blnSuccess = objDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        //method UpdateRow - requires unvalidated datatable row passed in for the Primary Key (VarEYURow), returns boolean (successful result) goal with this is : 
        //validate the row, THEN update the row, attempts action - at the end we return (a boolean) I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            //setup an instance of clsEYUValidate for use with validating the row information
            clsEYUValidate objValidate = new clsEYUValidate();

            // If ValidateEYU returns false, UpdateRow is skipped and false is returned. The row's
            // key is not checked here, so any key value reaches the DAL once validation passes.
            try
            {
                //Validate the row we are wanting to UPDATE by calling the Validate method, passing in the row, and return any result
                //if it is good, then we can update 
                if (objValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    //since the data is valid, now we call the update row method, pass in the data, and return true/false
                    blnSuccess = objDALEYU.UpdateRow(vdrEYU);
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
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            //setup an instance of clsEYUValidate for use with validating the row information
            clsEYUValidate objValidate = new clsEYUValidate();

            // This is the transactional form of UpdateRow. rcnn and rtrn are only passed on, never
            // opened, committed or disposed here. A false result from validation or from the DAL
            // does not undo work already done in the same transaction; the caller must roll back.
            try
            {
                //since we are wanting to UPDATE, first Validate the row by calling the Validate method, passing in the row, and 
                //return any result
                //if it is good, then we can update 
                if (objValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    //same as above, except we are using the same SQL connection and Transaction as created by a parent object

                    //since the data is valid, now we call the update row method, pass in the data - as well as pass in the SQLConnection and 
                    //SQLTransaction, and return true / false
                    blnSuccess = objDALEYU.UpdateRow(vdrEYU, ref rcnn, ref rtrn);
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

        //method SaveRow - requires unvalidated datatable row passed in for the Primary Key (VarEYURow - as well as the PK from the primary table 
        //in case we need to pass it back to the calling client), returns boolean (successful result)
        //goal with this is : 
        //Insert or Update as appropriate, attempts action - at the end we return (a boolean)
        //I want to give a boolean result for a successful call

        //I should say that I know I will be passing on all excecution errors
        public bool SaveRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //set a default value for the results
            bool blnSuccess = true;

            //notice that unlike an Insert / Update, we DO NOT do a preemptive validation
            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // No validator is created or called in SaveRow, so rlsBLLMessage is never read or
            // changed here, and rows go straight to the DAL. A key above 0 means update. A key of
            // 0 or a negative key means insert, and only that branch passes rintPKRowJustInserted
            // on, so after an update it still holds the caller's value.
            try
            {
                //an existing primary key means update, otherwise insert
                if (vdrEYU.lngPKEYU > 0)
                {
                    //Update the row
                    blnSuccess = objDALEYU.UpdateRow(vdrEYU);

                }
                else
                {
                    //Insert the row
                    blnSuccess = objDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //set a default value for the results
            bool blnSuccess = true;


            //notice that unlike an Insert / Update, we DO NOT do a preemptive validation
            //setup an instance of clsDALEYU 
            clsDALEYU objDALEYU = new clsDALEYU();

            // Same split on lngPKEYU as the plain SaveRow: above 0 updates, otherwise inserts,
            // both inside the caller's connection and transaction. No validation is done and
            // nothing is committed here, so the caller must both validate beforehand and end the
            // transaction itself.
            try
            {
                //same as the method above, except we are using the same SQL connection and Transaction as created by a parent object
                //an existing primary key means update, otherwise insert
                if (vdrEYU.lngPKEYU > 0)
                {
                    //Update the row using the transaction
                    blnSuccess = objDALEYU.UpdateRow(vdrEYU, ref rcnn, ref rtrn);

                }
                else
                {
                    //Insert the row using the transaction
                    blnSuccess = objDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        //Method call checkings restricted to: FindByFKEmployee; FindByFKLUTaxYear; FindByFKRTILog
        //method FindByForeignKeyValues - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires an empty datatable ref that will be transfered outgoing, 
        //returns a boolean - a successful result (true - found data) and return the datatable with the found data.

        //I should say that I know I will be passing on all excecution errors
        public bool GetRowsByFKEmployee(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // The employee key is passed through unchecked, so 0 or a negative value is sent to
            // the DAL as it stands. The boolean is SelectByFKEmployee's result, and rdtEYU
            // receives the rows by ref.
            try
            {
                //we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back
                //so, fill the datatable by calling the SELECT by foreign key method passing in the int value - the integer value must be the 
                //column name in the tblFK table("tblEYU" - last column - FKEmployee))
                //in the DAL, we target the name of the column in the tblFK table - call the tblFK=="tblEYU"; the col name=="FKEmployee" and return what it 
                //finds with the value of 'vintFK' (integer)
                blnSuccess = objDALEYU.SelectByFKEmployee(vintFK, ref rdtEYU);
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
        //end GetRowsByFKEmployee method

        //method FindByForeignKeyValues - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires an empty datatable ref that will be transfered outgoing, 
        //returns a boolean - a successful result (true - found data) and return the datatable with the found data.

        //I should say that I know I will be passing on all excecution errors
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Filters by the tax-year key through SelectByFKLUTaxYear. As with the other lookups,
            // this layer neither checks the key nor clears rdtEYU first; both are left to the DAL.
            try
            {
                //we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back
                //so, fill the datatable by calling the SELECT by foreign key method passing in the int value - the integer value must be the 
                //column name in the tblFK table("tblEYU" - column - FKLUTaxYear))
                //in the DAL, we target the name of the column in the tblFK table - call the tblFK=="tblEYU"; the col name=="FKLUTaxYear" and return what it 
                //finds with the value of 'vintFK' (integer)
                blnSuccess = objDALEYU.SelectByFKLUTaxYear(vintFK, ref rdtEYU);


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
        //end GetRowsByFKLUTaxYear method

        //method FindByForeignKeyValues - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires an empty datatable ref that will be transfered outgoing, 
        //returns a boolean - a successful result (true - found data) and return the datatable with the found data.

        //I should say that I know I will be passing on all excecution errors
        public bool GetRowsByFKRTILog(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Filters by the filing-log key through SelectByFKRTILog. The return value comes
            // straight from the DAL call, and exceptions are rethrown, not turned into false.
            try
            {
                //we will need to find the datatable that is a blank datatable and fill it with the data we 
                //want back
                //so, fill the datatable by calling the SELECT by foreign key method passing in the int value - the integer value must be the 
                //column name in the tblFK table("tblEYU" - last column - FKRTILog))
                //in the DAL, we target the name of the column in the tblFK table - call the tblFK=="tblEYU"; the col name=="FKRTILog" and return what it 
                //finds with the value of 'vintFK' (integer)
                blnSuccess = objDALEYU.SelectByFKRTILog(vintFK, ref rdtEYU);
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
        //end GetRowsByFKRTILog method

        //Since we have multiple Find methods, we may have multiple delete methods - SAME NAMING PROTOCOL, but the 2nd through Xth 
        //methods MUST have a suffix identifying the method

        //method DeleteRowByFKEmployee - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires the call to DAL "tblEYU" to pass in the integer value
        //returns a boolean - a successful delete result if (true - deleted records)
        //one main difference: the scope variable for the actual parameter passed in is fixed in the DAL, column CAN/MUST be changed in the BLL

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Removes every tblEYU row linked to one employee key in a single DAL call. The key is
            // not checked and nothing asks for confirmation at this layer, and the call does not
            // take part in a caller's transaction.
            try
            {
                //since we are wanting to do a delete, call the DAL class - delete method accordingly - pass in the value
                //for the DAL to target for the row's tblFK "tblEYU" and the column is "FKEmployee"
                //and return what it finds with the value of 'vintFK' (integer) and return true / false
                //if true, then do the delete, otherwise, keep what is there..
                blnSuccess = objDALEYU.DeleteByFKEmployee(vintFK);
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
        //end DeleteRowsByFKEmployee method

        //method DeleteRowByFKLUTaxYear - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires the call to DAL "tblEYU" to pass in the integer value
        //returns a boolean - a successful delete result if (true - deleted records)
        //one main difference: the scope variable for the actual parameter passed in is fixed in the DAL, column CAN/MUST be changed in the BLL

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Deletes by tax-year key, which can remove records for many employees at once. The
            // only limit is whatever DeleteByFKLUTaxYear applies.
            try
            {
                //since we are wanting to do a delete, call the DAL class - delete method accordingly - pass in the value
                //for the DAL to target for the row's tblFK "tblEYU" and the column is "FKLUTaxYear"
                //and return what it finds with the value of 'vintFK' (integer) and return true / false
                //if true, then do the delete, otherwise, keep what is there..
                blnSuccess = objDALEYU.DeleteByFKLUTaxYear(vintFK);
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
        //end DeleteRowsByFKLUTaxYear method

        //method DeleteRowByFKRTILog - requires integer value - default 0 for the value of the 
        //incoming Foreign Key, requires the call to DAL "tblEYU" to pass in the integer value
        //returns a boolean - a successful delete result if (true - deleted records)
        //one main difference: the scope variable for the actual parameter passed in is fixed in the DAL, column CAN/MUST be changed in the BLL

        //I should say that I know I will be passing on all excecution errors
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            //set the default return to true
            bool blnSuccess = true;

            //setup an instance of clsDALEYU
            clsDALEYU objDALEYU = new clsDALEYU();

            // Deletes by filing-log key through DeleteByFKRTILog. The result passes through
            // unchanged, and exceptions propagate.
            try
            {
                //since we are wanting to do a delete, call the DAL class - delete method accordingly - pass in the value
                //for the DAL to target for the row's tblFK "tblEYU" and the column is "FKRTILog"
                //and return what it finds with the value of 'vintFK' (integer) and return true / false
                //if true, then do the delete, otherwise, keep what is there..
                blnSuccess = objDALEYU.DeleteByFKRTILog(vintFK);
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
        //end DeleteRowsByFKRTILog method
    }
}
