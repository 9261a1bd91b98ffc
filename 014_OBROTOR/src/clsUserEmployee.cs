using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;  //This is needed to allow manipulation of the dataset types that the DAL and BLL employ
using System.Data.SqlClient;
using BRASAVEL;

namespace BRASAVEL
{
    /// <summary>
    /// Handles CRUD methods for dealing with User Employee items
    /// </summary>
    public class clsUserEmployee
    {
        /// <summary>
        /// Selects the User Employee Row based upon the passed PK and returns the passed datatable filled with a row of data
        /// </summary>
        /// <param name="vintPK">Primary Key used for the selection of the required row</param>
        /// <param name="rdtUserEmployee">User Employee Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetUserEmployeeRow(int vintPK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            // Starts as true and is only overwritten by the DAL result, so the return value is
            // whatever SelectRow reports.
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // The passed table is handed on by reference, so the rows land in the caller's own
                // table object.
                blnSuccessful = clsDALUserEmployee.SelectRow(vintPK, ref rdtUserEmployee);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Both catch blocks rethrow, so the false assignment above never reaches a caller;
                // failures arrive as exceptions, not as a false return.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            // Reached only when no exception was raised, so this is the DAL's own success flag.
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the User Employee Rows and returns the passed datatable filled with the executed data
        /// </summary>
        /// <param name="rdtUserEmployee">User Employee Datatable used to store the selected rows if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetUserEmployeeRows(ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Fills the caller's table with every User Employee row; the result depends only
                // on what SelectRows puts into the table.
                blnSuccessful = clsDALUserEmployee.SelectRows(ref rdtUserEmployee);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so callers must catch SqlException themselves; the boolean is never
                // returned on this path.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the User Employee Row based upon the passed Primary Key
        /// </summary>
        /// <param name="vintPK">Primary Key used for the deletion of the required row</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteUserEmployeeRow(int vintPK)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // The key is passed unchanged to the DAL; a key of zero or a negative key is not
                // rejected here.
                blnSuccessful = clsDALUserEmployee.DeleteRow(vintPK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown rather than reported through the return value.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }


        /// <summary>
        /// Deletes all the User Employee Rows
        /// </summary>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteUserEmployeeRows()
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Removes every User Employee row through one DAL call with no filter and no
                // validation first, so callers must confirm intent before calling.
                blnSuccessful = clsDALUserEmployee.DeleteRows();
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so a partial delete is reported only as an exception.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Inserts the passed User Employee details into a new row in the database
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the field values for the new record</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record insertion</returns>
        public Boolean InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            // The validator is created before the try block, so an error in its constructor is not
            // handled by the catch blocks below.
            clsUserEmployeeValidate clsUserEmployeeValidate = new clsUserEmployeeValidate();
            try
            {
                //Validate Row Data - Ok
                if (clsUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage))
                {
                    // The DAL is only reached when validation passes; the new key is written to
                    // rintPKRowJustInserted only on this path.
                    blnSuccessful = clsDALUserEmployee.InsertRow(vdrUserEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing is written and rintPKRowJustInserted keeps the
                    // value the caller passed in; the reasons are in rlsBLLMessage.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so any messages added by validation are still in rlsBLLMessage when
                // the exception reaches the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Inserts the passed User Employee details into a new row in the database
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the field values for the new record</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record insertion</returns>
        public Boolean InsertRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate clsUserEmployeeValidate = new clsUserEmployeeValidate();
            try
            {
                //Validate Row Data - Ok
                if (clsUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage))
                {
                    // Runs on the caller's connection and transaction; this method neither commits
                    // nor rolls back, so the caller owns both.
                    blnSuccessful = clsDALUserEmployee.InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No database work is done, so the caller's transaction is left as it was and
                    // the caller decides whether to roll back.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back its own transaction.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Updates the passed User Employee details
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record updation</returns>
        public Boolean UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate clsUserEmployeeValidate = new clsUserEmployeeValidate();
            try
            {
                //Validate Property Data - Ok
                if (clsUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage))
                {
                    // The row's primary key picks which record is changed; validation must pass
                    // first.
                    blnSuccessful = clsDALUserEmployee.UpdateRow(vdrUserEmployee);
                }
                else
                {
                    // Validation failed, so the stored record is left unchanged.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Updates the passed User Employee details
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record updation</returns>
        public Boolean UpdateRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            clsUserEmployeeValidate clsUserEmployeeValidate = new clsUserEmployeeValidate();
            try
            {
                //Validate Property Data - Ok
                if (clsUserEmployeeValidate.ValidateUserEmployee(vdrUserEmployee, ref rlsBLLMessage))
                {
                    // Uses the caller's connection and transaction; committing stays with the
                    // caller.
                    blnSuccessful = clsDALUserEmployee.UpdateRow(vdrUserEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    // Nothing is sent to the database, so the open transaction holds no change
                    // from this call.
                    blnSuccessful = false;
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back the shared transaction.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Saves the passed User Employee details
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <returns>A boolean indicating success or failure of the record saving</returns>
        public Boolean SaveRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccessful = true;
            try
            {
                //Check if the ID is greater than 0, if so it is an existing record
                if (vdrUserEmployee.lngPKUserEmployee > 0)
                {
                    // This path runs ValidateUserEmployee through UpdateRow, so validation issues
                    // are added to rlsBLLMessage.
                    blnSuccessful = UpdateRow(vdrUserEmployee, ref rlsBLLMessage);
                }
                else
                {
                    // The new key is written to rintPKRowJustInserted only on the insert path; on
                    // update it keeps the caller's value.
                    blnSuccessful = InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so the caller sees the exception rather than a false return.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Saves the passed User Employee details
        /// </summary> 
        /// <param name="vdrUserEmployee">User Employee Data Row object used to pass the new field values and the Primary Key of the row to be updated</param>
        /// <param name="rintPKRowJustInserted">A reference for an integer that will be set as the Primary Key of the newly inserted row</param>
        /// <param name="rlsBLLMessage">An addressed list of Message Items to be passed back containing validation issues</param>
        /// <param name="rcnn">A reference to an SQL Connection that is to be used for the transaction</param>
        /// <param name="rtrn">A reference to an SQL Transaction that is to be used for the processing</param>
        /// <returns>A boolean indicating success or failure of the record saving</returns>
        public Boolean SaveRow(dstUserEmployee.tblUserEmployeeRow vdrUserEmployee, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccessful = true;
            try
            {
                //Check if the ID is greater than 0, if so it is an existing record
                if (vdrUserEmployee.lngPKUserEmployee > 0)
                {
                    // Validation is run through UpdateRow on this path, and the caller must still commit.
                    blnSuccessful = UpdateRow(vdrUserEmployee, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert joins the caller's transaction; the new key is only stored once
                    // the caller commits.
                    blnSuccessful = InsertRow(vdrUserEmployee, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown so the caller can roll back.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the User Employee by FK User Rows and Fills the passed datatable
        /// </summary>
        /// <param name="vintFK">FK used for the selection of row(s)</param>
        /// <param name="rdtUserEmployee">User Employee Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetRowsByFKUser(int vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Fills the table with every link for the given user key; an unmatched key leaves
                // the table with whatever SelectByFKUser gives for no match.
                blnSuccessful = clsDALUserEmployee.SelectByFKUser(vintFK, ref rdtUserEmployee);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Selects the User Employee by FK Employee Rows and Fills the passed datatable
        /// </summary>
        /// <param name="vintFK">FK used for the selection of row(s)</param>
        /// <param name="rdtUserEmployee">User Employee Datatable used to store the selected row if successful</param>
        /// <returns>A boolean indicating success or failure of the record selection</returns>
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstUserEmployee.tblUserEmployeeDataTable rdtUserEmployee)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Fills the table with every link for the given employee key.
                blnSuccessful = clsDALUserEmployee.SelectByFKEmployee(vintFK, ref rdtUserEmployee);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the User Employee by FK User  Rows
        /// </summary>
        /// <param name="vintFK">FK used for the deletion of row(s)</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteRowsByFKUser(int vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Deletes every link for the user key at once, with no validation and no
                // transaction parameter.
                blnSuccessful = clsDALUserEmployee.DeleteByFKUser(vintFK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown, so the caller learns of a failure only through the exception.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the User Employee by FK Employee  Rows
        /// </summary>
        /// <param name="vintFK">FK used for the deletion of row(s)</param>
        /// <returns>A boolean indicating success or failure of the record deletion</returns>
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            Boolean blnSuccessful = true;
            clsDALUserEmployee clsDALUserEmployee = new clsDALUserEmployee();
            try
            {
                // Deletes every link for the employee key at once; the caller must confirm intent
                // before calling.
                blnSuccessful = clsDALUserEmployee.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException Ex)
            {
                //An SQL Exception has occurred
                blnSuccessful = false;
                // Rethrown to the caller.
                throw Ex;
            }
            catch (Exception Ex)
            {
                //An Exception has occurred
                blnSuccessful = false;
                throw Ex;
            }
            return blnSuccessful;
        }
    }
}
