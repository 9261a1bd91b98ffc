/*
 * Business layer for the regular charge lookup table. Each public method makes a new
 * clsDALLURegularCharge, and each write also makes a clsLURegularChargeValidate, so no state
 * survives between calls. Reads fill a caller's typed data table by ref. Inserts and updates reach
 * the database only after ValidateLURegularCharge returns true, and SaveRow routes a row to update
 * or insert by its primary key. Each write comes as a pair of overloads, the second passing the
 * caller's connection and transaction through unchanged.
 */
using GalneRen.Payroll.Enums;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
namespace BRASAVEL
{
    public class clsLURegularCharge
    {
        /// <summary>
        /// Fills rdtLURegularCharge through the DAL's name query for vstrName; how the name is
        /// matched is decided inside SelectRegularChargeByName.
        /// </summary>
        public bool GetLURegularChargeByName(string vstrName, ref dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLURegularCharge.SelectRegularChargeByName(vstrName, ref rdtLURegularCharge);
            }
            catch (SqlException ex)
            {
                // Errors leave as exceptions rather than as a false result, so a caller sees false
                // only when the DAL or validation reports it; every method in this class follows
                // this pattern.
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
        /// Fills rdtLURegularCharge through SelectRegularChargeBySystemID for vintSystemID and
        /// passes the DAL's bool back unchanged.
        /// </summary>
        public bool GetLURegularChargeBySystemID(int vintSystemID, ref dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLURegularCharge.SelectRegularChargeBySystemID(vintSystemID, ref rdtLURegularCharge);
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
        /// Gives a row its starting values: an empty name and a zero amount, zero for the amount
        /// type, charge type and system ID enum columns, and false for blnDeletable and
        /// blnDiscountable. The primary key is not set, so SaveRow still routes the row by whatever
        /// lngPKLURegularCharge holds.
        /// </summary>
        public bool SetRowDefaults(ref dstLURegularCharge.tblLURegularChargeRow rdrLURegularCharge)
        {
            bool blnSuccess = true;
    
            // Insert default values here
            try
            {
                rdrLURegularCharge.strName = "";
                rdrLURegularCharge.blnDeletable = false;
                rdrLURegularCharge.dblAmount = 0;
                rdrLURegularCharge.lngenmAmountType = 0;
                rdrLURegularCharge.lngenmRegularChargeType = 0;
                rdrLURegularCharge.lngenmRegularChargeSystemID = 0;
                rdrLURegularCharge.blnDiscountable = false;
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
        /// Loads the one row keyed by vintPK into the supplied table. A caller should check the
        /// returned bool before reading row 0.
        /// </summary>
        public bool GetLURegularChargeRow(int vintPK, ref dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLURegularCharge.SelectRow(vintPK, ref rdtLURegularCharge);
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
        /// Loads the whole table into rdtLURegularCharge.
        /// </summary>
        public bool GetLURegularChargeRows(ref dstLURegularCharge.tblLURegularChargeDataTable rdtLURegularCharge)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLURegularCharge.SelectRows(ref rdtLURegularCharge);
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
        /// Deletes the row keyed by vintPK, with no validation step first.
        /// </summary>
        public bool DeleteLURegularChargeRow(int vintPK)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Delete row based on supplied PK
                blnSuccess = conDALLURegularCharge.DeleteRow(vintPK);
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
        /// Calls the DAL's DeleteRows, which takes no filter argument, and returns its bool.
        /// </summary>
        public bool DeleteLURegularChargeRows()
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
    
            try
            {
                // Delete all rows based on supplied data
                blnSuccess = conDALLURegularCharge.DeleteRows();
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
        /// Insert path: ValidateLURegularCharge decides first and adds its messages to
        /// rlsBLLMessage. Only on true does the DAL insert the row and write the new key to
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
            // The DAL and the validator are created per call and not kept, so repeated inserts
            // share no state.
            clsLURegularChargeValidate conLURegularChargeValidate = new clsLURegularChargeValidate();
    
            try
            {
                // Run BLL validation
                if (conLURegularChargeValidate.ValidateLURegularCharge(vdrLURegularCharge, ref rlsBLLMessage))
                {
                    // Data ok, proceed with insert
                    blnSuccess = conDALLURegularCharge.InsertRow(vdrLURegularCharge, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so the DAL is never called: rintPKRowJustInserted keeps
                    // the caller's value and the reasons stay in rlsBLLMessage.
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
        /// Transactional insert: validation is the same, then the DAL insert runs on the caller's
        /// rcnn and rtrn, so committing or rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
            clsLURegularChargeValidate conLURegularChargeValidate = new clsLURegularChargeValidate();
    
            try
            {
                // Run BLL validation
                if (conLURegularChargeValidate.ValidateLURegularCharge(vdrLURegularCharge, ref rlsBLLMessage))
                {
                    // Data ok, proceed with insert
                    blnSuccess = conDALLURegularCharge.InsertRow(vdrLURegularCharge, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Update path: validation first, then the DAL update, which receives only the row and no
        /// separate key argument.
        /// </summary>
        public bool UpdateRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
            clsLURegularChargeValidate blnLURegularChargeValidate = new clsLURegularChargeValidate();
    
            try
            {
                // Run BLL validation
                if (blnLURegularChargeValidate.ValidateLURegularCharge(vdrLURegularCharge, ref rlsBLLMessage))
                {
                    // Data ok, proceed with update
                    blnSuccess = conDALLURegularCharge.UpdateRow(vdrLURegularCharge);
                }
                else
                {
                    // A rejected update returns false without any DAL call.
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
        /// Transactional update that matches the plain UpdateRow, except that rcnn and rtrn go to
        /// the DAL, so several writes can share one transaction the caller controls.
        /// </summary>
        public bool UpdateRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLURegularCharge conDALLURegularCharge = new clsDALLURegularCharge();
            clsLURegularChargeValidate blnLURegularChargeValidate = new clsLURegularChargeValidate();
    
            try
            {
                // Run BLL validation
                if (blnLURegularChargeValidate.ValidateLURegularCharge(vdrLURegularCharge, ref rlsBLLMessage))
                {
                    // Data ok, proceed with update
                    blnSuccess = conDALLURegularCharge.UpdateRow(vdrLURegularCharge, ref rcnn, ref rtrn);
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
        /// Routes by primary key only; the row state is never read here.
        /// </summary>
        public bool SaveRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Insert/Update depending on status of supplied PK and RowState
            try
            {
                // A key above zero means update, so lngPKLURegularCharge 12 goes to UpdateRow. A
                // key of 0 or below goes to InsertRow, which is the only path that sets
                // rintPKRowJustInserted.
                if (vdrLURegularCharge.lngPKLURegularCharge > 0)
                {
                    // We have a Valid PK
                    blnSuccess = this.UpdateRow(vdrLURegularCharge, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLURegularCharge, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Transactional SaveRow: it makes the same key test and passes rcnn and rtrn to whichever
        /// transactional UpdateRow or InsertRow runs.
        /// </summary>
        public bool SaveRow(dstLURegularCharge.tblLURegularChargeRow vdrLURegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Insert/Update depending on status of supplied PK and RowState
            try
            {
                if (vdrLURegularCharge.lngPKLURegularCharge > 0)
                {
                    // We have a Valid PK
                    blnSuccess = this.UpdateRow(vdrLURegularCharge, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLURegularCharge, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
    }
}
