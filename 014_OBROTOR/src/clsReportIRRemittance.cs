/*
 * Business-layer wrapper for IR remittance report rows. Each public method creates a fresh
 * clsDALReportIRRemittance, forwards its arguments, and returns the Boolean the data call gives
 * back. The write methods (InsertRow, UpdateRow and SaveRow) first run
 * clsReportIRRemittanceValidate.ValidateReportIRRemittance on the row and reach the database only
 * when it passes. Reads fill a typed data table passed by reference, and deletes work by primary
 * key, by foreign key or with no filter at all. The class has no fields, so calls share no state
 * and may come in any order; every exception is rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsReportIRRemittance
    {
        /// <summary>
        /// Loads the row keyed by vintPK into rdtReportIRRemittance through the DAL's SelectRow.
        /// The returned flag is SelectRow's own result, so a false here comes from the DAL, while
        /// database failures reach the caller as exceptions.
        /// </summary>
        public Boolean GetReportIRRemittanceRow(Int32 vintPK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            // A new DAL object is built on every call, so nothing is cached between reads.
            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectRow(vintPK, ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }

            return lblnSucessfullySelected;
        }
        /// <summary>
        /// Fills rdtReportIRRemittance through SelectRows with no key or filter, and passes that
        /// call's flag straight back.
        /// </summary>
        public Boolean GetReportIRRemittanceRows(ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectRows(ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }

            return lblnSucessfullySelected;
        }
        /// <summary>
        /// Asks the DAL to delete the single row keyed by vintPK and returns DeleteRow's outcome
        /// unchanged.
        /// </summary>
        public Boolean DeleteReportIRRemittanceRow(Int32 vintPK)
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }
        /// <summary>
        /// Takes no key, so DeleteRows runs without any filter; call it only when removing the
        /// table's rows as a whole is what is wanted.
        /// </summary>
        public Boolean DeleteReportIRRemittanceRows()
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteRows();
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }       
        /// <summary>
        /// Standalone insert on the DAL's own connection. If validation fails, the method returns
        /// false, the DAL is never called, and rintPKRowJustInserted keeps whatever value the
        /// caller passed in. Otherwise the DAL inserts the row and reports the new key through
        /// rintPKRowJustInserted.
        /// </summary>
        public Boolean InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSucessfullyInserted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                // The validator receives the caller's own message list by reference, so anything
                // it records is visible to the caller after the return.
                if (lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullyInserted = lobjReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSucessfullyInserted = false;
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullyInserted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullyInserted = false;
                throw ex;
            }

            return blnSucessfullyInserted;
        }
        /// <summary>
        /// Same flow as the other InsertRow, except that the caller's connection and transaction
        /// are handed to the DAL so the insert runs inside them. Nothing in this class opens,
        /// commits or rolls back, so the caller must end the transaction, including after a false
        /// result or an exception.
        /// </summary>
        public Boolean InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSucessfullyInserted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                if (lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullyInserted = lobjReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucessfullyInserted = false;
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullyInserted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullyInserted = false;
                throw ex;
            }

            return blnSucessfullyInserted;
        }
        /// <summary>
        /// Validates the row, then updates it on the DAL's own connection. Only the row is passed
        /// to the DAL, so which record changes is decided from the row's contents; a failed
        /// validation returns false without touching the database.
        /// </summary>
        public Boolean UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSucessfullyUpdated = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                if (lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullyUpdated = lobjReportIRRemittance.UpdateRow(vdrReportIRRemittance);
                }
                else
                {
                    blnSucessfullyUpdated = false;
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullyUpdated = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullyUpdated = false;
                throw ex;
            }

            return blnSucessfullyUpdated;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The validated row is written using the caller's rcnn
        /// and rtrn, and committing or rolling back stays with the caller.
        /// </summary>
        public Boolean UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSucessfullyUpdated = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                if (lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullyUpdated = lobjReportIRRemittance.UpdateRow(vdrReportIRRemittance, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucessfullyUpdated = false;
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullyUpdated = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullyUpdated = false;
                throw ex;
            }

            return blnSucessfullyUpdated;
        }
        /// <summary>
        /// Insert-or-update in one call, with validation checked before the key. A row whose
        /// lngPKReportIRRemittance is 42 goes to UpdateRow, and rintPKRowJustInserted is left as it
        /// was. A row whose key is 0 or -1 goes to InsertRow, which reports the new key through
        /// rintPKRowJustInserted.
        /// </summary>
        public Boolean SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSucessfullySaved = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                // Because validation comes first, an invalid row is rejected with false whether it
                // would have become an insert or an update.
                if (!lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullySaved = false;
                }
                else if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {
                    // Key above zero: the row is treated as already stored, so it is updated and
                    // no new key is produced.
                    blnSucessfullySaved = lobjReportIRRemittance.UpdateRow(vdrReportIRRemittance);
                }
                else
                {
                    // Key zero or below: the row is treated as new, and the DAL writes its
                    // generated key into rintPKRowJustInserted.
                    blnSucessfullySaved = lobjReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullySaved = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullySaved = false;
                throw ex;
            }

            return blnSucessfullySaved;
        }
        /// <summary>
        /// Same key test as the other SaveRow, but both branches run on the caller's connection and
        /// transaction. Several saves can therefore be grouped and committed together by the
        /// caller; this method commits nothing itself.
        /// </summary>
        public Boolean SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSucessfullySaved = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate lobjReportIRRemittanceValidate = new clsReportIRRemittanceValidate();
            try
            {
                if (!lobjReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {
                    blnSucessfullySaved = false;
                }
                else if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {
                    blnSucessfullySaved = lobjReportIRRemittance.UpdateRow(vdrReportIRRemittance, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key is returned through rintPKRowJustInserted even before the caller
                    // commits, so it is only lasting once the caller's transaction is committed.
                    blnSucessfullySaved = lobjReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sex)
            {
                blnSucessfullySaved = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnSucessfullySaved = false;
                throw ex;
            }

            return blnSucessfullySaved;
        }
        /// <summary>
        /// Fills rdtReportIRRemittance with the rows matching vintFK on the FKLUPayFrequency key,
        /// using SelectByFKLUPayFrequency, and returns that call's flag.
        /// </summary>
        public Boolean GetRowsByFKLUPayFrequency(Int32 vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectByFKLUPayFrequency(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }
                
            return lblnSucessfullySelected;
        }
        /// <summary>
        /// Fills rdtReportIRRemittance with the rows matching vintFK on the FKCompany key, using
        /// SelectByFKCompany.
        /// </summary>
        public Boolean GetRowsByFKCompany(Int32 vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectByFKCompany(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }
                
            return lblnSucessfullySelected;
        }
        /// <summary>
        /// Fills rdtReportIRRemittance with the rows matching vintFK on the FKLUTaxYear key, using
        /// SelectByFKLUTaxYear.
        /// </summary>
        public Boolean GetRowsByFKLUTaxYear(Int32 vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectByFKLUTaxYear(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }
                
            return lblnSucessfullySelected;
        }
        /// <summary>
        /// Fills rdtReportIRRemittance with the rows matching vintFK on the FKUser key, using
        /// SelectByFKUser.
        /// </summary>
        public Boolean GetRowsByFKUser(Int32 vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            Boolean lblnSucessfullySelected = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullySelected = lobjReportIRRemittance.SelectByFKUser(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException sex)
            {
                lblnSucessfullySelected = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullySelected = false;
                throw ex;
            }
                
            return lblnSucessfullySelected;
        }

        /// <summary>
        /// Asks the DAL to delete by vintFK on the FKLUPayFrequency key; one call may remove
        /// several rows, and no validation or transaction is involved.
        /// </summary>
        public Boolean DeleteRowsByFKLUPayFrequency(Int32 vintFK)
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }
        /// <summary>
        /// Deletes by vintFK on the FKCompany key through DeleteByFKCompany, on the DAL's own
        /// connection.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(Int32 vintFK)
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }
        /// <summary>
        /// Deletes by vintFK on the FKLUTaxYear key through DeleteByFKLUTaxYear and returns its
        /// flag unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKLUTaxYear(Int32 vintFK)
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }
        /// <summary>
        /// Deletes by vintFK on the FKUser key through DeleteByFKUser; as elsewhere in the class,
        /// errors are rethrown rather than reported as false.
        /// </summary>
        public Boolean DeleteRowsByFKUser(Int32 vintFK)
        {
            Boolean lblnSucessfullyDeleted = true;

            clsDALReportIRRemittance lobjReportIRRemittance = new clsDALReportIRRemittance();
            try
            {
                lblnSucessfullyDeleted = lobjReportIRRemittance.DeleteByFKUser(vintFK);
            }
            catch (SqlException sex)
            {
                lblnSucessfullyDeleted = false;
                throw sex;
            }
            catch (Exception ex)
            {
                lblnSucessfullyDeleted = false;
                throw ex;
            }

            return lblnSucessfullyDeleted;
        }
    }
}
