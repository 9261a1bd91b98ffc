/*
 * Business-layer wrapper over DORVAVO.clsDALSectionActivity for section-activity rows: each method
 * builds a fresh DAL object, forwards its arguments, and returns the DAL's bool. Inserts and
 * updates first pass the row to clsSectionActivityValidate and reach the DAL only when it returns
 * true. Reads fill a typed table that the caller supplies by ref. The write methods come in pairs:
 * one overload takes no connection, and the other hands the caller's SqlConnection and
 * SqlTransaction to the DAL. SaveRow picks insert or update from the row's primary key, and
 * exceptions are rethrown rather than turned into a false result.
 */
using DORVAVO.Datasets.Standard;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; every method works only from its arguments and the DAL and validator
    /// objects it creates itself.
    /// </summary>
    public class clsSectionActivity
    {
        /// <summary>
        /// Looks up one row by primary key into rdtSectionActivity; the true or false comes
        /// straight from the DAL's SelectRow, and the table the caller passes is the one the DAL
        /// receives by ref.
        /// </summary>
        public bool GetSectionActivityRow(int vintPK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            // Both catch blocks rethrow, so a caller sees exceptions rather than false; false
            // reaches the caller only from the DAL result or, in the write methods, from failed
            // validation.
            try
            {
                blnSuccess = rsysSectionActivity.SelectRow(vintPK, ref rdtSectionActivity);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Reads without any key or filter argument into the caller's table; which rows come back
        /// depends on the DAL's SelectRows.
        /// </summary>
        public bool GetSectionActivityRows(ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.SelectRows(ref rdtSectionActivity);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes by primary key; the return value is whatever DeleteRow reports, so a key that
        /// matches nothing is handled by the DAL's rules, not here.
        /// </summary>
        public bool DeleteSectionActivityRow(int vintPK)
        {
            bool blnSuccess = true;

            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Takes no key or filter, so the scope of the delete is set entirely by the DAL's
        /// DeleteRows; nothing here checks or narrows it first.
        /// </summary>
        public bool DeleteSectionActivityRows()
        {
            bool blnSuccess = true;

            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Validate-then-insert without a caller transaction; rintPKRowJustInserted is passed by
        /// ref to the DAL's InsertRow, which is where any new key gets written.
        /// </summary>
        public bool InsertRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            clsSectionActivityValidate rclsSectionActivityValidate = new clsSectionActivityValidate();
            try
            {
                // rlsBLLMessage goes to the validator by ref, so any messages it adds reach the
                // caller; a false result returns false here with no insert attempted, leaving
                // rintPKRowJustInserted as passed in.
                if(rclsSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    blnSuccess = rsysSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same flow as the overload above, but the caller's connection and transaction are handed
        /// to the DAL so the insert can run inside them; this method neither commits nor rolls
        /// back, so that stays with whoever began rtrn.
        /// </summary>
        public bool InsertRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            clsSectionActivityValidate rclsSectionActivityValidate = new clsSectionActivityValidate();
            try
            {
                // If validation fails, rcnn and rtrn are never used, and the caller decides
                // whether to roll back.
                if (rclsSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    blnSuccess = rsysSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Validate-then-update: the row must pass clsSectionActivityValidate before the DAL's
        /// UpdateRow runs; a failed check returns false with no database call.
        /// </summary>
        public bool UpdateRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            clsSectionActivityValidate rclsSectionActivityValidate = new clsSectionActivityValidate();
            try
            {
                if (rclsSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    blnSuccess = rsysSectionActivity.UpdateRow(vdrSectionActivity);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional form of UpdateRow; rcnn and rtrn are only passed through, so their
        /// lifetime and outcome belong to the caller.
        /// </summary>
        public bool UpdateRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            clsSectionActivityValidate rclsSectionActivityValidate = new clsSectionActivityValidate();
            try
            {
                if (rclsSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    blnSuccess = rsysSectionActivity.UpdateRow(vdrSectionActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Upsert decided by the row itself: a lngPKSectionActivity above zero means update, and
        /// anything else means insert. For example, a key of 42 updates that row, while 0 or -1
        /// inserts and lets the DAL set rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                // Only the insert branch hands rintPKRowJustInserted to the DAL; on the update
                // branch it keeps the caller's value.
                if (vdrSectionActivity.lngPKSectionActivity > 0)
                {
                    blnSuccess = rsysSectionActivity.UpdateRow(vdrSectionActivity);
                }
                else
                {
                    blnSuccess = rsysSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional upsert with the same key rule as the overload above, routing both branches
        /// through the DAL overloads that take rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                if (vdrSectionActivity.lngPKSectionActivity > 0)
                {
                    blnSuccess = rsysSectionActivity.UpdateRow(vdrSectionActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = rsysSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Fills rdtSectionActivity with rows carrying the given section foreign key, via the DAL's
        /// SelectByFKSection.
        /// </summary>
        public bool GetRowsByFKSection(int vintFK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.SelectByFKSection(vintFK, ref rdtSectionActivity);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same as GetRowsByFKSection, but filters on the activity foreign key.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.SelectByFKActivity(vintFK, ref rdtSectionActivity);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Removes rows carrying the given section foreign key through DeleteByFKSection; it takes
        /// no connection or transaction arguments.
        /// </summary>
        public bool DeleteRowsByFKSection(int vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.DeleteByFKSection(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Counterpart of DeleteRowsByFKSection keyed on the activity foreign key, also with no
        /// connection or transaction arguments.
        /// </summary>
        public bool DeleteRowsByFKActivity(int vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALSectionActivity rsysSectionActivity = new DORVAVO.clsDALSectionActivity();
            try
            {
                blnSuccess = rsysSectionActivity.DeleteByFKActivity(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
