/*
 * Business-layer wrapper around DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind for
 * tblRTILogToEmployeeCarBenefitInKind rows: every data method builds a new DAL object, forwards
 * its arguments, and hands back the DAL's boolean, so no state survives between calls. Inserts and
 * updates first pass the row to clsRTILogToEmployeeCarBenefitInKindValidate and reach the DAL only
 * if it returns true. SaveRow picks update or insert from the row's primary key, and each write
 * path has an overload that carries the caller's SqlConnection and SqlTransaction through to the
 * DAL. Exceptions are caught and rethrown, so failures surface as exceptions, not as a false
 * return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsRTILogToEmployeeCarBenefitInKind
    {
        /// <summary>
        /// Resets the three foreign keys to 0 and the checksum to an empty string on the row object
        /// the caller passed in, leaving the primary key and every other column as they were; the
        /// changes are made on that row itself, so the caller sees them.
        /// </summary>
        public bool SetRowDefaults(ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow rdrRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;

            try
            {
                rdrRTILogToEmployeeCarBenefitInKind.lngFKRTILog = 0;
                rdrRTILogToEmployeeCarBenefitInKind.lngFKEmployeeCarBenefitInKind = 0;
                rdrRTILogToEmployeeCarBenefitInKind.strCheckSum = "";
                rdrRTILogToEmployeeCarBenefitInKind.lngFKPayCarBenefitInKind = 0;
            }
            catch (SqlException ex)
            {
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            // The only way out other than this true is an exception, which is rethrown, so callers
            // never receive false from this method.
            return blnRowContainsData;
        }

        /// <summary>
        /// Asks the DAL's SelectRow for the record keyed by vintPK and returns whatever boolean the
        /// DAL reports; the table is passed by ref, so whatever the DAL loads into it or assigns to
        /// it is what the caller ends up holding.
        /// </summary>
        public bool GetRTILogToEmployeeCarBenefitInKindRow(System.Int32 vintPK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;
            // A new DAL instance per call; nothing is kept on this class between calls, so its
            // methods can be called in any order.
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnRowContainsData = objDALRTILogToEmployeeCarBenefitInKind.SelectRow(vintPK, ref rdtRTILogToEmployeeCarBenefitInKind);
            }
            catch (SqlException ex)
            {
                // A SqlException raised inside the DAL is passed on by the throw below, so callers
                // must handle database errors as exceptions rather than expect a false return.
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            return blnRowContainsData;
        }

        /// <summary>
        /// Same as the keyed read but calls the DAL's SelectRows with no key or filter, so which
        /// rows arrive is decided entirely inside the DAL.
        /// </summary>
        public bool GetRTILogToEmployeeCarBenefitInKindRows(ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnRowContainsData = objDALRTILogToEmployeeCarBenefitInKind.SelectRows(ref rdtRTILogToEmployeeCarBenefitInKind);
            }
            catch (SqlException ex)
            {
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            return blnRowContainsData;
        }

        /// <summary>
        /// Removes the record keyed by vintPK through the DAL's DeleteRow; no validation runs and
        /// no related rows are touched in this method, and the DAL's boolean is returned unchanged.
        /// </summary>
        public bool DeleteRTILogToEmployeeCarBenefitInKindRow(System.Int32 vintPK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter argument; any limit on which rows are
        /// removed lies inside the DAL, not in this method.
        /// </summary>
        public bool DeleteRTILogToEmployeeCarBenefitInKindRows()
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Non-transactional insert: validates the row, then calls the DAL's InsertRow without a
        /// connection or transaction, leaving connection handling to the DAL.
        /// </summary>
        public bool InsertRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();
            clsRTILogToEmployeeCarBenefitInKindValidate objRTILogToEmployeeCarBenefitInKindValidate = new clsRTILogToEmployeeCarBenefitInKindValidate();

            try
            {

                // rlsBLLMessage goes to the validator by ref, so anything it records is visible to
                // the caller; when the validator returns anything but true, the DAL is never
                // called.
                if (objRTILogToEmployeeCarBenefitInKindValidate.ValidateRTILogToEmployeeCarBenefitInKind(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage) == true)
                {
                    // rintPKRowJustInserted is handed on by ref, so its value after return is
                    // whatever the DAL leaves in it; on the validation-failure path it keeps the
                    // caller's original value.
                    blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.InsertRow(vdrRTILogToEmployeeCarBenefitInKind, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported as false, not as an exception, which is how
                    // callers tell it apart from database errors that are rethrown.
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional insert: same validation gate, but the caller's connection and transaction
        /// go to the DAL by ref so the insert can share them; nothing here opens, commits, rolls
        /// back or closes them, so the caller owns those steps.
        /// </summary>
        public bool InsertRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();
            clsRTILogToEmployeeCarBenefitInKindValidate objRTILogToEmployeeCarBenefitInKindValidate = new clsRTILogToEmployeeCarBenefitInKindValidate();

            try
            {

                if (objRTILogToEmployeeCarBenefitInKindValidate.ValidateRTILogToEmployeeCarBenefitInKind(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage) == true)
                {
                    blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.InsertRow(vdrRTILogToEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates through the DAL without a connection or transaction; the DAL's
        /// UpdateRow receives only the row, so anything identifying which record to change has to
        /// come from the row itself.
        /// </summary>
        public bool UpdateRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();
            clsRTILogToEmployeeCarBenefitInKindValidate objRTILogToEmployeeCarBenefitInKindValidate = new clsRTILogToEmployeeCarBenefitInKindValidate();

            try
            {

                if (objRTILogToEmployeeCarBenefitInKindValidate.ValidateRTILogToEmployeeCarBenefitInKind(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage) == true)
                {
                    blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.UpdateRow(vdrRTILogToEmployeeCarBenefitInKind);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update: the caller's connection and transaction are forwarded so the
        /// update can run inside work the caller commits or rolls back; a validation failure
        /// returns false before the DAL sees either of them.
        /// </summary>
        public bool UpdateRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();
            clsRTILogToEmployeeCarBenefitInKindValidate objRTILogToEmployeeCarBenefitInKindValidate = new clsRTILogToEmployeeCarBenefitInKindValidate();

            try
            {

                if (objRTILogToEmployeeCarBenefitInKindValidate.ValidateRTILogToEmployeeCarBenefitInKind(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage) == true)
                {
                    blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.UpdateRow(vdrRTILogToEmployeeCarBenefitInKind, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Chooses update or insert from the row's primary key and returns that method's result;
        /// both branches validate first, so a row that fails validation is never written on either
        /// path.
        /// </summary>
        public bool SaveRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

                // Any key above zero means an existing record: a row with key 57 goes to
                // UpdateRow, while 0 or a negative value goes to InsertRow; SetRowDefaults leaves
                // the key alone, so a new row must arrive here with a non-positive key to be
                // inserted.
                if (vdrRTILogToEmployeeCarBenefitInKind.lngPKRTILogToEmployeeCarBenefitInKind > 0)
                {
                    blnSuccess = UpdateRow(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted on; after an update it still
                    // holds whatever the caller put in it.
                    blnSuccess = InsertRow(vdrRTILogToEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same key test as the non-transactional SaveRow, but routes to the overloads that take
        /// the caller's connection and transaction, so a save can be one step in a larger
        /// transaction the caller controls.
        /// </summary>
        public bool SaveRow(dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {

                if (vdrRTILogToEmployeeCarBenefitInKind.lngPKRTILogToEmployeeCarBenefitInKind > 0)
                {
                    blnSuccess = UpdateRow(vdrRTILogToEmployeeCarBenefitInKind, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrRTILogToEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Asks the DAL's SelectByFKRTILog for the rows tied to vintFK, filling the caller's table
        /// by ref; the matching happens inside the DAL and its boolean is returned as is.
        /// </summary>
        public bool GetRowsByFKRTILog(System.Int32 vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnRowContainsData = objDALRTILogToEmployeeCarBenefitInKind.SelectByFKRTILog(vintFK, ref rdtRTILogToEmployeeCarBenefitInKind);
            }
            catch (SqlException ex)
            {
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            return blnRowContainsData;
        }

        /// <summary>
        /// Same pattern keyed on vintFK through SelectByFKEmployeeCarBenefitInKind; like every read
        /// in this class, no validation is involved.
        /// </summary>
        public bool GetRowsByFKEmployeeCarBenefitInKind(System.Int32 vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnRowContainsData = objDALRTILogToEmployeeCarBenefitInKind.SelectByFKEmployeeCarBenefitInKind(vintFK, ref rdtRTILogToEmployeeCarBenefitInKind);
            }
            catch (SqlException ex)
            {
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            return blnRowContainsData;
        }

        /// <summary>
        /// Same pattern again through SelectByFKPayCarBenefitInKind, filling the caller's table by
        /// ref.
        /// </summary>
        public bool GetRowsByFKPayCarBenefitInKind(System.Int32 vintFK, ref dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindDataTable rdtRTILogToEmployeeCarBenefitInKind)
        {
            bool blnRowContainsData = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnRowContainsData = objDALRTILogToEmployeeCarBenefitInKind.SelectByFKPayCarBenefitInKind(vintFK, ref rdtRTILogToEmployeeCarBenefitInKind);
            }
            catch (SqlException ex)
            {
                blnRowContainsData = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRowContainsData = false;
                throw ex;
            }

            return blnRowContainsData;
        }

        /// <summary>
        /// Deletes through the DAL's DeleteByFKRTILog with vintFK; this class offers no overload
        /// that passes a connection or transaction for this delete or the other foreign-key
        /// deletes.
        /// </summary>
        public bool DeleteRowsByFKRTILog(System.Int32 vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same as above but through DeleteByFKEmployeeCarBenefitInKind.
        /// </summary>
        public bool DeleteRowsByFKEmployeeCarBenefitInKind(System.Int32 vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.DeleteByFKEmployeeCarBenefitInKind(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same pattern through DeleteByFKPayCarBenefitInKind; the returned boolean is the DAL's,
        /// passed back unchanged.
        /// </summary>
        public bool DeleteRowsByFKPayCarBenefitInKind(System.Int32 vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind objDALRTILogToEmployeeCarBenefitInKind = new DORVAVO.clsDALRTILogToEmployeeCarBenefitInKind();

            try
            {
                blnSuccess = objDALRTILogToEmployeeCarBenefitInKind.DeleteByFKPayCarBenefitInKind(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
    }
}
