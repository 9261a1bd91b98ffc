/*
 * Business-layer access to EYU rows: each method builds a fresh clsDALEYU, forwards its arguments,
 * and returns the DAL's bool as its own. Insert and update first run clsEYUValidate.ValidateEYU
 * and reach the DAL only when it passes. SaveRow picks update or insert from the row's key and
 * goes straight to the DAL. Overloads that take a connection and transaction pass them through, so
 * the write joins work the caller opened. Errors from the DAL or validator are rethrown, so false
 * means a reported failure rather than a caught error.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields; every call creates its own DAL and validator objects, so an instance
    /// carries nothing from one call to the next.
    /// </summary>
    public class clsEYU
    {
        /// <summary>
        /// Fetches the row keyed by vintPK into rdtEYU through clsDALEYU.SelectRow; the table goes
        /// by ref, so the DAL may fill or replace the caller's instance.
        /// </summary>
        public bool GetEYURow(int vintPK,
            ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnRowRetrieved = true;

            clsDALEYU DALEYU = new clsDALEYU();

            // Both catch blocks rethrow, so SQL and other errors reach the caller as exceptions
            // and the bool returned is only the DAL's own success flag.
            try
            {
                // Select the EYU row, and
                // return the Datatable.
                blnRowRetrieved = DALEYU.SelectRow(vintPK,
                    ref rdtEYU);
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
        /// Fills rdtEYU with whatever SelectRows returns; this layer supplies no key or filter.
        /// </summary>
        public bool GetEYURows(ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                //Select the EYU rows, and
                // return the Datatable.
                blnRowRetrieved = DALEYU.SelectRows(ref rdtEYU);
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
        /// Removes the row keyed by vintPK via DeleteRow and returns the flag the DAL reports.
        /// </summary>
        public bool DeleteEYURow(int vintPK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                // Delete the EYU row.
                blnRowsDeleted = DALEYU.DeleteRow(vintPK);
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
        /// DeleteRows gets no key or filter from here, so how many rows go is decided entirely by
        /// the DAL.
        /// </summary>
        public bool DeleteEYURows()
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                // Delete the EYU rows.
                blnRowsDeleted = DALEYU.DeleteRows();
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
        /// Validates vdrEYU, then inserts it through the DAL, which receives rintPKRowJustInserted
        /// by ref so it can hand back the new key.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowInserted = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();
            clsEYUValidate EYUValidate = new clsEYUValidate();

            try
            {
                // Insert the new EYU row.
                if (EYUValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    // Reached only when ValidateEYU returned true; the DAL's result becomes this
                    // method's result.
                    blnRowInserted = DALEYU.InsertRow(vdrEYU,
                    ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed: nothing is written, rintPKRowJustInserted keeps the value
                    // the caller passed, and any messages the validator added stay in
                    // rlsBLLMessage.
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
        /// Same flow as the other InsertRow, but rcnn and rtrn go to the DAL by ref so the insert
        /// runs inside the caller's transaction; this method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowInserted = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();
            clsEYUValidate EYUValidate = new clsEYUValidate();

            try
            {
                // Insert the new EYU row.
                if (EYUValidate.ValidateEYU(vdrEYU,
                    ref rlsBLLMessage))
                {
                    blnRowInserted = DALEYU.InsertRow(vdrEYU,
                                        ref rintPKRowJustInserted,
                                        ref rcnn,
                                        ref rtrn);
                }
                else
                {
                    // On failed validation the transaction is not touched, so the caller decides
                    // whether to roll back.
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
        /// Validates vdrEYU and writes it with DALEYU.UpdateRow only if that passes.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowUpdated = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();
            clsEYUValidate EYUValidate = new clsEYUValidate();

            try
            {
                // Update the EYU row.
                if (EYUValidate.ValidateEYU(vdrEYU,
                    ref rlsBLLMessage))
                {
                    // Update the EYU row.
                    blnRowUpdated = DALEYU.UpdateRow(vdrEYU);
                }
                else
                {
                    // Validation failure returns false without calling the DAL, so the stored row
                    // is unchanged.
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
        /// Transactional update: rcnn and rtrn pass through to the DAL by ref, and commit or
        /// rollback stays with the caller.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowUpdated = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();
            clsEYUValidate EYUValidate = new clsEYUValidate();

            try
            {
                // Update the EYU row.
                if (EYUValidate.ValidateEYU(vdrEYU,
                    ref rlsBLLMessage))
                {
                    // Update the EYU row.
                    blnRowUpdated = DALEYU.UpdateRow(vdrEYU,
                        ref rcnn,
                        ref rtrn);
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
        /// Chooses update or insert from the row's key and writes through the DAL without a
        /// clsEYUValidate pass, unlike InsertRow and UpdateRow.
        /// </summary>
        public bool SaveRow(dstEYU.tblEYURow vdrEYU,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowSaved = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                // Example: an lngPKEYU of 42 goes to UpdateRow and rintPKRowJustInserted is not
                // passed on; a key of 0 or below goes to InsertRow, which receives it by ref.
                if (vdrEYU.lngPKEYU > 0)     // Update
                {
                    // Update the EYU row.
                    blnRowSaved = DALEYU.UpdateRow(vdrEYU);
                }
                else        // Insert EYU.
                {
                    // Insert the new EYU row.
                    blnRowSaved = DALEYU.InsertRow(vdrEYU,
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
        /// Transactional form of SaveRow: the same key test picks the DAL call, and rcnn and rtrn
        /// are forwarded to whichever one runs.
        /// </summary>
        public bool SaveRow(dstEYU.tblEYURow vdrEYU,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRowSaved = true;

            //Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                // Only a positive key counts as an existing row; zero and negative values are
                // inserted as new.
                if (vdrEYU.lngPKEYU > 0)     // Update
                {
                    // Update the EYU row.
                    blnRowSaved = DALEYU.UpdateRow(vdrEYU,
                        ref rcnn,
                        ref rtrn);
                }
                else        // Insert EYU.
                {
                    // Insert the new EYU row.
                    blnRowSaved = DALEYU.InsertRow(vdrEYU,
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
        /// Fills rdtEYU with the rows SelectByFKEmployee returns for the foreign key value vintFK.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
            ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowRetrieved = DALEYU.SelectByFKEmployee(vintFK,
                    ref rdtEYU);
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
        /// Same pattern as GetRowsByFKEmployee, using SelectByFKLUTaxYear with vintFK.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK,
            ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowRetrieved = DALEYU.SelectByFKLUTaxYear(vintFK,
                    ref rdtEYU);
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
        /// Loads rdtEYU from SelectByFKRTILog for vintFK; the table reference may be replaced
        /// because it is passed by ref.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK,
            ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnRowRetrieved = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowRetrieved = DALEYU.SelectByFKRTILog(vintFK,
                    ref rdtEYU);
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
        /// Deletes by foreign key rather than by primary key, so one call can remove several rows
        /// the DAL matches to vintFK.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowsDeleted = DALEYU.DeleteByFKEmployee(vintFK);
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
        /// Counterpart of DeleteRowsByFKEmployee that forwards vintFK to DeleteByFKLUTaxYear.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowsDeleted = DALEYU.DeleteByFKLUTaxYear(vintFK);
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
        /// Forwards vintFK to DeleteByFKRTILog and returns the DAL's flag; as elsewhere, errors
        /// come back as rethrown exceptions.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnRowsDeleted = true;

            // Create a new DAL object.
            clsDALEYU DALEYU = new clsDALEYU();

            try
            {
                blnRowsDeleted = DALEYU.DeleteByFKRTILog(vintFK);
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
