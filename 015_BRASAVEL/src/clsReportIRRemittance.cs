/*
 * Routes clsReportIRRemittance reads, deletes and writes to clsDALReportIRRemittance, building a
 * new data-layer object inside each method that uses one, so the class keeps no state. Reads fill
 * the caller's typed table, and deletes run by primary key, by any of four foreign keys, or with
 * no key. InsertRow and UpdateRow call clsReportIRRemittanceValidate first and touch the data
 * layer only when it returns true. SaveRow picks insert or update by key and calls this class's
 * own InsertRow or UpdateRow, so it goes through the same validation. Overloads taking rcnn and
 * rtrn let writes join a transaction the caller owns, and exceptions are rethrown.
 */
#region Using

using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using BELDAVO;

#endregion Using

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and each method uses only its own local objects, so calls do not depend on
    /// one another or on their order.
    /// </summary>
    public class clsReportIRRemittance
    {

        #region Constructor

        #endregion Constructor

        #region Select

        /// <summary>
        /// Reads one row by vintPK through SelectRow. The table goes in by ref, so the data layer
        /// can fill or replace it, and its bool result is returned unchanged.
        /// </summary>
        public bool GetReportIRRemittanceRow(int vintPK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            // Starts true, but on the normal path it is always overwritten by the data layer's
            // answer before the return.
            bool blnReturn = true;

            // A fresh data-layer object is made for this call only.
            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectRow(vintPK, ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                // The SqlException goes back to the caller, and the return below is skipped, so a
                // database failure is never reported as false.
                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                // Other exceptions are rethrown too. This general catch must follow the
                // SqlException one, because C# does not allow a specific catch after a broader
                // one.
                throw ex;

            }

            // Reached only when no exception was thrown.
            return blnReturn;

        }

        /// <summary>
        /// Passes no key, so SelectRows alone decides which rows fill rdtReportIRRemittance.
        /// </summary>
        public bool GetReportIRRemittanceRows(ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectRows(ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Select

        #region Delete

        /// <summary>
        /// vintPK goes to DeleteRow unchecked, so zero or negative keys reach the data layer as
        /// given.
        /// </summary>
        public bool DeleteReportIRRemittanceRow(int vintPK)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteRow(vintPK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Takes no key; which rows DeleteRows removes is up to the data layer.
        /// </summary>
        public bool DeleteReportIRRemittanceRows()
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteRows();

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Delete

        #region Insert

        /// <summary>
        /// Validation gates the insert. When ValidateReportIRRemittance returns false, the data
        /// layer is never called, rintPKRowJustInserted keeps its incoming value, and false is
        /// returned with rlsBLLMessage as the validator left it.
        /// </summary>
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            // The validator is created per call alongside the data-layer object.
            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {

                if (objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {

                    // Only a row that passed validation is sent. The new key may be written back
                    // through rintPKRowJustInserted by ref.
                    blnReturn = objDALReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted);

                }

                else
                {

                    // The row failed validation, so no database work happens.
                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Same validation gate, with the caller's rcnn and rtrn passed by ref to the data layer. A
        /// row that fails validation sends nothing over the connection and leaves the transaction
        /// for the caller to finish.
        /// </summary>
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {

                if (objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {

                    blnReturn = objDALReportIRRemittance.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }

                else
                {

                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Insert

        #region Update
        /// <summary>
        /// Validates, then updates. No key check is made here, so the data layer gets whatever
        /// lngPKReportIRRemittance the row holds.
        /// </summary>
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {

                if (objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {

                    // Runs only after validation has returned true.
                    blnReturn = objDALReportIRRemittance.UpdateRow(vdrReportIRRemittance);


                }

                else
                {

                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Transactional update: same validation, then the data layer works on the caller's
        /// connection and transaction.
        /// </summary>
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {

                if (objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
                {

                    blnReturn = objDALReportIRRemittance.UpdateRow(vdrReportIRRemittance, ref rcnn, ref rtrn);


                }

                else
                {

                    // On validation failure the caller's transaction receives no statement from
                    // this method.
                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Update

        #region Save

        /// <summary>
        /// Like InsertRow and UpdateRow, which it calls, this save runs clsReportIRRemittanceValidate
        /// and adds any messages to rlsBLLMessage before the row goes to the data layer.
        /// </summary>
        public bool SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // No data-layer object is made here. The InsertRow and UpdateRow this calls each
            // create their own data-layer object and validator.
            bool blnReturn = true;

            try
            {

                // Key 7 goes to UpdateRow and leaves rintPKRowJustInserted untouched; key 0 or any
                // negative goes to InsertRow. Validation runs inside either call, so a false here
                // can mean the row failed validation, not only a data-layer refusal.
                if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {

                    blnReturn = UpdateRow(vdrReportIRRemittance, ref rlsBLLMessage);

                }

                else
                {

                    blnReturn = InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rlsBLLMessage);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                // Exceptions already rethrown by InsertRow or UpdateRow land here and are rethrown
                // once more, so they still reach the caller.
                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// This is the same insert-or-update choice as the plain save, run on the caller's
        /// connection and transaction. The caller owns both and decides whether to commit or roll
        /// back; nothing here commits or closes them. The row is validated first.
        /// </summary>
        public bool SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            try
            {

                // Uses the same strictly-positive test as the plain save: positive means update,
                // and zero or negative means insert.
                if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {

                    // Has to call the overload that takes rcnn and rtrn. The two-argument
                    // UpdateRow would not pass the caller's connection and transaction on to the
                    // data layer.
                    blnReturn = UpdateRow(vdrReportIRRemittance, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }

                else
                {

                    // Likewise, this five-argument InsertRow keeps the insert on the caller's
                    // connection and transaction.
                    blnReturn = InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Save


        #region SelectBy FK

        #region SelectBy FKLUPayFrequency
        /// <summary>
        /// vintFK goes unchecked to SelectByFKLUPayFrequency, which decides which rows fill the
        /// caller's table.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectByFKLUPayFrequency(vintFK, ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKLUPayFrequency

        #region SelectBy FKCompany
        /// <summary>
        /// Same shape as the lookup above, but filtered through SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectByFKCompany(vintFK, ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKCompany

        #region SelectBy FKLUTaxYear
        /// <summary>
        /// Foreign-key read through SelectByFKLUTaxYear; the key is passed on exactly as given.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectByFKLUTaxYear(vintFK, ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKLUTaxYear

        #region SelectBy FKUser
        /// <summary>
        /// Foreign-key read through SelectByFKUser into the caller's table, passed by ref.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.SelectByFKUser(vintFK, ref rdtReportIRRemittance);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKUser

        #endregion SelectBy FK


        #region DeleteBy FK

        #region DeleteBy FKLUPayFrequency
        /// <summary>
        /// Deletes at once through DeleteByFKLUPayFrequency; no validation or confirmation sits in
        /// front of it.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteByFKLUPayFrequency(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion Delete By FKLUPayFrequency

        #region DeleteBy FKCompany
        /// <summary>
        /// Company counterpart of the delete above; vintFK is not checked here.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteByFKCompany(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion Delete By FKCompany

        #region DeleteBy FKLUTaxYear
        /// <summary>
        /// Deletes through DeleteByFKLUTaxYear with the key as given.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteByFKLUTaxYear(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion Delete By FKLUTaxYear

        #region DeleteBy FKUser
        /// <summary>
        /// Deletes through DeleteByFKUser. Like every delete in this class, it runs without a
        /// caller transaction, because no delete overload here takes rcnn or rtrn.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportIRRemittance objDALReportIRRemittance = new clsDALReportIRRemittance();

            try
            {

                blnReturn = objDALReportIRRemittance.DeleteByFKUser(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            // Reached only when the data layer returned without throwing, and it hands back that
            // bool.
            return blnReturn;

        }
        #endregion Delete By FKUser

        #endregion DeleteBy FK

    }
}
