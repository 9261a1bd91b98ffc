/*
 * Business-layer wrapper over clsDALLastYearPay for LastYearPay rows: every method creates its own
 * DAL object, hands its arguments on, and returns the DAL's bool. InsertRow and UpdateRow call
 * clsLastYearPayValidate.ValidateLastYearPay first and write only when it returns true. SaveRow
 * decides between update and insert from lngPKLastYearPay and writes without that check. The
 * overloads with rcnn and rtrn pass the caller's connection and transaction through untouched, and
 * all errors are rethrown rather than reported as false.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Keeps no fields, so calls share no state through an instance; DAL and validator objects live
    /// only for the duration of one method.
    /// </summary>
    public class clsLastYearPay
    {
        /// <summary>
        /// Retrieves the row keyed by vintPK into rdtLastYearPay via SelectRow; by-ref passing lets
        /// the DAL fill or swap the caller's table.
        /// </summary>
        public bool GetLastYearPayRow(int vintPK,
            ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRowRetrieved = true;

            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            // Neither catch block absorbs the error; both rethrow, so a false return can only come
            // from the DAL itself.
            try
            {
                // Select the LastYearPay row, and
                // return the Datatable.
                blnRowRetrieved = DALLastYearPay.SelectRow(vintPK,
                    ref rdtLastYearPay);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowRetrieved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowRetrieved = false;
                throw vexGenException;
            }

            return blnRowRetrieved;
        }

        /// <summary>
        /// Loads every row SelectRows yields into rdtLastYearPay, with no filter supplied here.
        /// </summary>
        public bool GetLastYearPayRows(ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                //Select the LastYearPay rows, and
                // return the Datatable.
                blnRowRetrieved = DALLastYearPay.SelectRows(ref rdtLastYearPay);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowRetrieved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowRetrieved = false;
                throw vexGenException;
            }

            return blnRowRetrieved;
        }

        /// <summary>
        /// Passes vintPK to DeleteRow and returns whatever the DAL reports.
        /// </summary>
        public bool DeleteLastYearPayRow(int vintPK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                // Delete the LastYearPay row.
                blnRowsDeleted = DALLastYearPay.DeleteRow(vintPK);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowsDeleted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowsDeleted = false;
                throw vexGenException;
            }

            return blnRowsDeleted;
        }

        /// <summary>
        /// DeleteRows is called with no arguments, so the extent of the delete rests with the DAL.
        /// </summary>
        public bool DeleteLastYearPayRows()
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                // Delete the LastYearPay rows.
                blnRowsDeleted = DALLastYearPay.DeleteRows();
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowsDeleted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowsDeleted = false;
                throw vexGenException;
            }

            return blnRowsDeleted;
        }

        /// <summary>
        /// Runs ValidateLastYearPay on the row and, on success, inserts it, giving the DAL
        /// rintPKRowJustInserted by ref to return the new key.
        /// </summary>
        public bool InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowInserted = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();

            try
            {
                // Insert the new LastYearPay row.
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    // Only reached after validation succeeds; the DAL's bool is returned
                    // unchanged.
                    blnRowInserted = DALLastYearPay.InsertRow(vdrLastYearPay,
                    ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation skips the insert, leaves rintPKRowJustInserted as
                    // supplied, and leaves any validator messages in rlsBLLMessage for the caller.
                    blnRowInserted = false;
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowInserted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowInserted = false;
                throw vexGenException;
            }

            return blnRowInserted;
        }

        /// <summary>
        /// Insert within the caller's transaction: rcnn and rtrn are forwarded by ref to the DAL,
        /// and committing or rolling back is left to the caller.
        /// </summary>
        public bool InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowInserted = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();

            try
            {
                // Insert the new LastYearPay row.
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay,
                    ref rlsBLLMessage))
                {
                    blnRowInserted = DALLastYearPay.InsertRow(vdrLastYearPay,
                                        ref rintPKRowJustInserted,
                                        ref rcnn,
                                        ref rtrn);
                }
                else
                {
                    // The transaction is not touched when validation fails, so the caller chooses
                    // whether to continue or roll back.
                    blnRowInserted = false;
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowInserted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowInserted = false;
                throw vexGenException;
            }

            return blnRowInserted;
        }

        /// <summary>
        /// Validates the row, then updates it through DALLastYearPay.UpdateRow; if validation
        /// fails, the database is not called.
        /// </summary>
        public bool UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowUpdated = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();

            try
            {
                // Update the LastYearPay row.
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay,
                    ref rlsBLLMessage))
                {
                    // Update the LastYearPay row.
                    blnRowUpdated = DALLastYearPay.UpdateRow(vdrLastYearPay);
                }
                else
                {
                    blnRowUpdated = false;
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowUpdated = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowUpdated = false;
                throw vexGenException;
            }

            return blnRowUpdated;
        }

        /// <summary>
        /// Transactional update that forwards rcnn and rtrn to the DAL by ref after a successful
        /// validation.
        /// </summary>
        public bool UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowUpdated = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate LastYearPayValidate = new clsLastYearPayValidate();

            try
            {
                // Update the LastYearPay row.
                if (LastYearPayValidate.ValidateLastYearPay(vdrLastYearPay,
                    ref rlsBLLMessage))
                {
                    // Update the LastYearPay row.
                    blnRowUpdated = DALLastYearPay.UpdateRow(vdrLastYearPay,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    // False here means the validator rejected the row, not that the database
                    // failed, since database errors are rethrown.
                    blnRowUpdated = false;
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowUpdated = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowUpdated = false;
                throw vexGenException;
            }

            return blnRowUpdated;
        }

        /// <summary>
        /// Writes the row as an update or an insert depending on its key, calling the DAL directly
        /// with no ValidateLastYearPay check.
        /// </summary>
        public bool SaveRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowSaved = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                // Example: lngPKLastYearPay of 7 goes to UpdateRow and rintPKRowJustInserted is
                // ignored; 0 or a negative value goes to InsertRow, which gets it by ref.
                if (vdrLastYearPay.lngPKLastYearPay > 0)     // Update
                {
                    // Update the LastYearPay row.
                    blnRowSaved = DALLastYearPay.UpdateRow(vdrLastYearPay);
                }
                else        // Insert LastYearPay.
                {
                    // Insert the new LastYearPay row.
                    blnRowSaved = DALLastYearPay.InsertRow(vdrLastYearPay,
                                    ref rintPKRowJustInserted);
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowSaved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowSaved = false;
                throw vexGenException;
            }

            return blnRowSaved;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same positive-key test chooses the DAL call, and rcnn
        /// and rtrn go to whichever runs.
        /// </summary>
        public bool SaveRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowSaved = true;

            //Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                // Any non-positive key, not just zero, is treated as a new row and inserted.
                if (vdrLastYearPay.lngPKLastYearPay > 0)     // Update
                {
                    // Update the LastYearPay row.
                    blnRowSaved = DALLastYearPay.UpdateRow(vdrLastYearPay,
                        ref rcnn,
                        ref rtrn);
                }
                else        // Insert LastYearPay.
                {
                    // Insert the new LastYearPay row.
                    blnRowSaved = DALLastYearPay.InsertRow(vdrLastYearPay,
                                    ref rintPKRowJustInserted,
                                    ref rcnn,
                                    ref rtrn);
                }
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowSaved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowSaved = false;
                throw vexGenException;
            }

            return blnRowSaved;
        }
        /// <summary>
        /// Retrieves rows matching foreign key vintFK through SelectByFKEmployee into
        /// rdtLastYearPay.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
            ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                blnRowRetrieved = DALLastYearPay.SelectByFKEmployee(vintFK,
                    ref rdtLastYearPay);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowRetrieved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowRetrieved = false;
                throw vexGenException;
            }

            return blnRowRetrieved;
        }
        /// <summary>
        /// Same pattern as GetRowsByFKEmployee, but through SelectByFKLUPayFrequency.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK,
            ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                blnRowRetrieved = DALLastYearPay.SelectByFKLUPayFrequency(vintFK,
                    ref rdtLastYearPay);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowRetrieved = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowRetrieved = false;
                throw vexGenException;
            }

            return blnRowRetrieved;
        }
        /// <summary>
        /// Deletes by foreign key through DeleteByFKEmployee, so a single call may remove several
        /// rows linked to vintFK.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                blnRowsDeleted = DALLastYearPay.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowsDeleted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowsDeleted = false;
                throw vexGenException;
            }

            return blnRowsDeleted;
        }
        /// <summary>
        /// Forwards vintFK to DeleteByFKLUPayFrequency and returns the DAL's flag; exceptions are
        /// rethrown as in the other methods.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALLastYearPay DALLastYearPay = new clsDALLastYearPay();

            try
            {
                blnRowsDeleted = DALLastYearPay.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException vsqlexSQLException)
            {
                blnRowsDeleted = false;
                throw vsqlexSQLException;
            }
            catch (Exception vexGenException)
            {
                blnRowsDeleted = false;
                throw vexGenException;
            }

            return blnRowsDeleted;
        }
    }
}
