using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using OBROTOR;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Payroll.Enums;

namespace OBROTOR
{
    /// <summary>
    ///     BLL for tblEmployeeAbsence
    /// </summary>
    public class clsEmployeeAbsence
    {
        /// <summary>
        /// Picks the source table from the absence type. The same key is read as an absence row for
        /// Maternity and Sickness, and as a holiday row for Annual, BankHoliday and UnpaidLeave.
        /// Any other type returns false, and the ref dates keep the values the caller passed in.
        /// </summary>
        public bool ReturnAbsenceValues(AbsenceType venmAbsenceType, int intPKAbsence,
            ref DateTime rdtmSelectionStart, ref DateTime rdtmSelectionEnd)
        {
            var blnSuccess = false;
            dstEmployeeAbsence.tblEmployeeAbsenceDataTable dt = new dstEmployeeAbsence.tblEmployeeAbsenceDataTable();
            var objEmployeeAbsence = new clsEmployeeAbsence();

            dstEmployeeHoliday.tblEmployeeHolidayDataTable dtHoliday = new dstEmployeeHoliday.tblEmployeeHolidayDataTable();
            clsEmployeeHoliday objHoliday = new clsEmployeeHoliday();

            try
            {
                switch (venmAbsenceType)
                {
                    case AbsenceType.Maternity:
                    case AbsenceType.Sickness:
                        // The dates are copied only when the select reports success, so on false
                        // both ref dates are left as the caller passed them.
                        if (objEmployeeAbsence.GetEmployeeAbsenceRow(intPKAbsence, ref dt))
                        {
                            // Only the first row is read, so a key that matches several rows
                            // yields the first one's dates. A success result with an empty table
                            // would fail here on the index.
                            rdtmSelectionStart = dt[0].dtmAbsenceStartDate;
                            rdtmSelectionEnd = dt[0].dtmAbsenceEndDate;
                            blnSuccess = true;
                        }
                        break;
                    case AbsenceType.Annual:
                    case AbsenceType.BankHoliday:
                    case AbsenceType.UnpaidLeave:
                        // The key passed in is treated as a holiday key on this branch, so callers
                        // must pass the key that matches the absence type.
                        if (objHoliday.GetEmployeeHolidayRow(intPKAbsence, ref dtHoliday))
                        {
                            rdtmSelectionStart = dtHoliday[0].dtmStartDate;
                            rdtmSelectionEnd = dtHoliday[0].dtmEndDate;
                            blnSuccess = true;
                        }
                        break;
                    // Unlisted types skip both lookups, so blnSuccess stays false and the caller
                    // cannot tell this apart from a row that was not found.
                    default:
                        break;
                }

                // blnSuccess is only set to true inside a branch that found a row, so false covers
                // both a missing row and an unlisted type.
                return blnSuccess;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
        }

        /// <summary>
        ///		To Get the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vintPK">integer value of the EmployeeAbsence to select</param>
        ///<param name = "rdtEmployeeAbsence">ref tblEmployeeAbsence datatable</param>
        public bool GetEmployeeAbsenceRow(int vintPK, ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            // set the return value to true by default
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();

            try
            {
                // The DAL's result is passed back unchanged; false here comes from the DAL, not
                // from this layer.
                blnSuccess = objDAL.SelectRow(vintPK, ref rdtEmployeeAbsence);
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Get the EmployeeAbsence rows.
        /// </summary>
        ///<param name = "rdtEmployeeAbsence">ref tblEmployeeAbsence datatable</param>
        public bool GetEmployeeAbsenceRows(ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            // set the return value to true by default
            var blnSuccess = true;

            // Instantiate an instance of dal clsEmployeeAbsence
            var objClsDALEmployeeAbsence = new clsDALEmployeeAbsence();

            try
            {
                // Call to Dal to select all the rows
                blnSuccess = objClsDALEmployeeAbsence.SelectRows(ref rdtEmployeeAbsence);
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Delete the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vintPK">integer value of the EmployeeAbsence to delete</param>
        public bool DeleteEmployeeAbsenceRow(int vintPK)
        {
            // set the return value to true by default
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();

            try
            {
                // No validation or existence check runs before the delete; the DAL result alone
                // decides the return value.
                blnSuccess = objDAL.DeleteRow(vintPK);
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Delete the EmployeeAbsence rows.
        /// </summary>
        public bool DeleteEmployeeAbsenceRows()
        {
            // set the return value to true by default
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();

            try
            {
                // No key is passed, so the scope of this delete is set entirely by the DAL's
                // DeleteRows.
                blnSuccess = objDAL.DeleteRows();
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Insert the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow</param>
        /// <param name = "rintPKRowJustInserted">defines the inserted row</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        public bool InsertRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // set default return value to true
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();
            // The validator runs before every insert, so a row can only be inserted when
            // ValidateEmployeeAbsence returns true.
            var objValidate = new clsEmployeeAbsenceValidate();

            try
            {
                // Now, validate the datarow
                if (objValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    // if valid then insert the row
                    blnSuccess = objDAL.InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted);
                }
                else
                {
                    // A row that fails validation never reaches the DAL. False is returned, and
                    // the reasons are in rlsBLLMessage, filled by the validator.
                    blnSuccess = false;
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Insert the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow</param>
        ///<param name = "rintPKRowJustInserted"> Primary Key of the row inserted</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        /// <param name="rcnn">sql connection</param>
        /// <param name="rtrn">sql transaction</param>
        public bool InsertRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // set default return value to true
            var blnSuccess = true;

            // The connection and transaction are passed by ref straight to the DAL, so the insert
            // joins the caller's unit of work instead of opening its own.
            var objDAL = new clsDALEmployeeAbsence();
            var objValidate = new clsEmployeeAbsenceValidate();

            try
            {
                // Now, validate the datarow before inserting
                if (objValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    // if valid then insert the row
                    blnSuccess = objDAL.InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A row that fails validation is not written inside the transaction. The
                    // transaction is left open, so the caller decides whether to roll back.
                    blnSuccess = false;
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Update the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow to Update</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        public bool UpdateRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // set default return value to true
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();
            var objValidate = new clsEmployeeAbsenceValidate();

            try
            {
                // Now, validate the datarow before updating
                if (objValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    // if valid then update the row
                    blnSuccess = objDAL.UpdateRow(vdrEmployeeAbsence);
                }
                else
                {
                    // When validation fails the update is skipped. The caller should read
                    // rlsBLLMessage to find out why false was returned.
                    blnSuccess = false;
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Update the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow to Update</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        /// <param name="rcnn">sql connection</param>
        /// <param name="rtrn">sql transaction</param>
        public bool UpdateRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // set default return value to true
            var blnSuccess = true;

            // Passes the caller's connection and transaction to the DAL, so the update commits or
            // rolls back with the rest of the caller's work.
            var objDAL = new clsDALEmployeeAbsence();
            var objValidate = new clsEmployeeAbsenceValidate();

            try
            {
                // Now, validate the datarow before updating
                if (objValidate.ValidateEmployeeAbsence(vdrEmployeeAbsence, ref rlsBLLMessage))
                {
                    // if valid then update the row
                    blnSuccess = objDAL.UpdateRow(vdrEmployeeAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    // When validation fails nothing is sent on the caller's transaction. The
                    // connection and transaction are left as they were.
                    blnSuccess = false;
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Insert/Update the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow</param>
        ///<param name = "rintPKRowJustInserted"> Primary Key of the row inserted(if new)</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        public bool SaveRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // set default return value to true
            var blnSuccess = true;

            try
            {
                // If Insert/Update the datarow
                if (vdrEmployeeAbsence.lngPKEmployeeAbsence > 0)
                {
                    blnSuccess = UpdateRow(vdrEmployeeAbsence, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Insert/Update the EmployeeAbsence row.
        /// </summary>
        ///<param name = "vdrEmployeeAbsence">ADO.NET DataRow</param>
        ///<param name = "rintPKRowJustInserted"> Primary Key of the row inserted(if new)</param>
        /// <param name="rlsBLLMessage">list for messages</param>
        /// <param name="rcnn">sql connection</param>
        /// <param name="rtrn">sql transaction</param>
        public bool SaveRow(dstEmployeeAbsence.tblEmployeeAbsenceRow vdrEmployeeAbsence,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // set default return value to true
            var blnSuccess = true;

            try
            {
                // If Insert/Update the datarow
                if (vdrEmployeeAbsence.lngPKEmployeeAbsence > 0)
                {
                    blnSuccess = UpdateRow(vdrEmployeeAbsence, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrEmployeeAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn,
                        ref rtrn);
                }
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        #region Other methods

        /// <summary>
        ///		To get the EmployeeAbsence rows by FK.
        /// </summary>
        ///<param name = "vintFK">integer value of the FK</param>
        ///<param name = "rdtEmployeeAbsence">ref tblEmployeeAbsence datatable</param>
        public bool GetRowsByFKEmployee(int vintFK,
            ref dstEmployeeAbsence.tblEmployeeAbsenceDataTable rdtEmployeeAbsence)
        {
            // set the return value to true by default
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();

            try
            {
                // The result for an employee key with no absences depends on what
                // SelectByFKEmployee returns; this layer adds no check.
                blnSuccess = objDAL.SelectByFKEmployee(vintFK, ref rdtEmployeeAbsence);
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        /// <summary>
        ///		To Delete the EmployeeAbsence row BY FK.
        /// </summary>
        ///<param name = "vintFK">integer value of the FK</param>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // set the return value to true by default
            var blnSuccess = true;

            var objDAL = new clsDALEmployeeAbsence();

            try
            {
                // Removes absence rows for the given employee key through the DAL with no
                // validation beforehand. The call runs outside any caller transaction, so it
                // cannot be rolled back together with other work.
                blnSuccess = objDAL.DeleteByFKEmployee(vintFK);
            }
                // try to catch a sql exception
            catch (SqlException objException)
            {
                // return false
                blnSuccess = false;
                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }
                // check for an application exception
            catch (Exception objException)
            {
                // return false
                blnSuccess = false;

                // now rethrow the exception so that the BLL knows that this instance failed 
                throw objException;
            }

            // return success
            return blnSuccess;
        }

        #endregion
    }
}
