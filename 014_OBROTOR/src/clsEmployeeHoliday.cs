using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsEmployeeHoliday
    {
        /// <summary>
        /// The row matching vintPK is loaded into the caller's table through the ref parameter. The
        /// result is whatever the data layer returns, and any exception is rethrown to the caller.
        /// </summary>
        public bool  GetEmployeeHolidayRow(int vintPK, ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to select the row
                blnRetValue = clsDALEmployeeHoliday.SelectRow(vintPK, ref rdtEmployeeHoliday);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                // Exceptions are passed on to the caller rather than turned into a false result,
                // so false only ever comes from the data layer or a failed validation.
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// All holiday rows are loaded into the caller's table. The true or false result comes from
        /// the data layer.
        /// </summary>
        public bool GetEmployeeHolidayRows(ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to select the rows
                blnRetValue = clsDALEmployeeHoliday.SelectRows(ref rdtEmployeeHoliday);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Only the row with key vintPK is deleted. This runs outside any shared transaction, so it
        /// cannot be rolled back together with other saves.
        /// </summary>
        public bool DeleteEmployeeHolidayRow(int vintPK)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to delete the row
                blnRetValue = clsDALEmployeeHoliday.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Every holiday row is removed, with no filter and no validation.
        /// </summary>
        public bool DeleteEmployeeHolidayRows()
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to delete the rows
                blnRetValue = clsDALEmployeeHoliday.DeleteRows();
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Validation always runs before the insert. When it fails, nothing is written, the method
        /// returns false, and the reasons are left in rlsBLLMessage for the caller to show.
        /// </summary>
        public bool InsertRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();
            // The validator fills rlsBLLMessage. The list is passed by ref, so the caller sees
            // every message that was added.
            clsEmployeeHolidayValidate clsEmployeeHolidayValidate = new clsEmployeeHolidayValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsEmployeeHolidayValidate.ValidateEmployeeHoliday(vdrEmployeeHoliday, ref rlsBLLMessage))
                {
                    // attempt to insert the row
                    blnRetValue = clsDALEmployeeHoliday.InsertRow(vdrEmployeeHoliday, ref rintPKRowJustInserted);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// This is the same as the InsertRow overload above, but the insert joins the caller's open
        /// connection and transaction. Neither one is opened, committed or closed here.
        /// </summary>
        public bool InsertRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;
            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();
            clsEmployeeHolidayValidate clsEmployeeHolidayValidate = new clsEmployeeHolidayValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsEmployeeHolidayValidate.ValidateEmployeeHoliday(vdrEmployeeHoliday, ref rlsBLLMessage))
                {
                    // attempt to insert the row
                    blnRetValue = clsDALEmployeeHoliday.InsertRow(vdrEmployeeHoliday, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// The row is validated before the update. When validation fails, the stored row is not
        /// touched and false is returned with the messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();
            clsEmployeeHolidayValidate clsEmployeeHolidayValidate = new clsEmployeeHolidayValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsEmployeeHolidayValidate.ValidateEmployeeHoliday(vdrEmployeeHoliday, ref rlsBLLMessage))
                {
                    // attempt to update the row
                    blnRetValue = clsDALEmployeeHoliday.UpdateRow(vdrEmployeeHoliday);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// This is the same as the UpdateRow overload above, but the update runs inside the
        /// caller's connection and transaction, which stay owned by the caller.
        /// </summary>
        public bool UpdateRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;
            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();
            clsEmployeeHolidayValidate clsEmployeeHolidayValidate = new clsEmployeeHolidayValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsEmployeeHolidayValidate.ValidateEmployeeHoliday(vdrEmployeeHoliday, ref rlsBLLMessage))
                {
                    // attempt to update the row
                    blnRetValue = clsDALEmployeeHoliday.UpdateRow(vdrEmployeeHoliday, ref rcnn, ref rtrn);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// A primary key above zero means the row already exists and is updated; zero or a negative
        /// key means a new row, which is inserted and its new key returned through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // catch any database exceptions
            try
            {
                // attempt to either insert or update this row
                if (vdrEmployeeHoliday.lngPKEmployeeHoliday > 0)
                {
                    // this is an update
                    blnRetValue = UpdateRow(vdrEmployeeHoliday, ref rlsBLLMessage);
                }
                else
                {
                    // this is an inserted
                    blnRetValue = InsertRow(vdrEmployeeHoliday, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// This follows the same rule as the SaveRow overload above, with a key above zero meaning
        /// update. All work goes through the caller's connection and transaction, and committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool SaveRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;

            // catch any database exceptions
            try
            {
                // attempt to either insert or update this row
                if (vdrEmployeeHoliday.lngPKEmployeeHoliday > 0)
                {
                    // this is an update
                    blnRetValue = UpdateRow(vdrEmployeeHoliday, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // this is an inserted
                    blnRetValue = InsertRow(vdrEmployeeHoliday, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Only the holiday rows whose employee foreign key equals vintFK are loaded into the
        /// caller's table.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to select the rows
                blnRetValue = clsDALEmployeeHoliday.SelectByFKEmployee(vintFK, ref rdtEmployeeHoliday);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// All holiday rows for one employee are removed in a single data layer call, outside any
        /// shared transaction.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALEmployeeHoliday clsDALEmployeeHoliday = new clsDALEmployeeHoliday();

            // catch ay database exceptions
            try
            {
                // attempt to delete the rows
                blnRetValue = clsDALEmployeeHoliday.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
    }
}
