/*
 * Business-layer wrapper for pension export rows. It forwards reads, deletes and writes to a
 * freshly created clsDALPensionExport and returns that DAL's bool. Inserts and updates first pass
 * through clsPensionExportValidate, and a failure returns false without touching the database.
 * SaveRow chooses insert or update from lngPKPensionExport. Each write has an overload that runs
 * on a connection and transaction owned by the caller. Every exception is rethrown, so false comes
 * only from validation or the DAL.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so nothing is shared between calls; each method creates its own DAL and
    /// validator.
    /// </summary>
    public class clsPensionExport
    {

        /// <summary>
        /// Looks up rows by definition name rather than by key. The string goes to
        /// SelectPensionExportByDefinitionName unchanged, with no null or empty check here.
        /// </summary>
        public bool GetPensionExportByDefinitionName(string vstrDefinitionName, ref DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {


            // Starts true and is replaced by the DAL's result. The exception paths rethrow, so
            // false is never returned for an exception.
            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.SelectPensionExportByDefinitionName(vstrDefinitionName, ref rdtPensionExport);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                // SqlException gets its own catch but the same handling as any other exception: it
                // is rethrown to the caller.
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Loads the row with key vintPK. The table goes by ref so the DAL's SelectRow can fill or
        /// replace it.
        /// </summary>
        public bool GetPensionExportRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.SelectRow(vintPK, ref rdtPensionExport);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Loads whatever the DAL's SelectRows returns, with no filter applied here.
        /// </summary>
        public bool GetPensionExportRows(ref DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.SelectRows(ref rdtPensionExport);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Deletes one row by key with no validation first.
        /// </summary>
        public bool DeletePensionExportRow(Int32 vintPK)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.DeleteRow(vintPK);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Takes no key, so the set of rows removed is decided by the DAL's DeleteRows.
        /// </summary>
        public bool DeletePensionExportRows()
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.DeleteRows();
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Validates, then inserts on the DAL's own connection. The new key comes back through
        /// rintPKRowJustInserted only when validation passes and the DAL insert runs.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate sysclsValidate = new clsPensionExportValidate();

            try
            {
                // The message list goes by ref so validation messages reach the caller together
                // with a false result.
                if (sysclsValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation ends here with no database call, and the caller reads
                    // rlsBLLMessage for the reasons.
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Transactional InsertRow. rcnn and rtrn go by ref to the DAL, and nothing here commits or
        /// rolls back, so the caller ends the transaction after either result.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate sysclsValidate = new clsPensionExportValidate();

            try
            {
                if (sysclsValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted
                                        , ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Validates, then updates on the DAL's own connection. No key is returned because the
        /// row's key already identifies it.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate sysclsValidate = new clsPensionExportValidate();

            try
            {
                if (sysclsValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALPensionExport.UpdateRow(vdrPensionExport);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Transactional UpdateRow. Validation still runs first, and a failure returns false while
        /// the caller's transaction stays open.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                                   ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate sysclsValidate = new clsPensionExportValidate();

            try
            {
                if (sysclsValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALPensionExport.UpdateRow(vdrPensionExport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Chooses update or insert by key: lngPKPensionExport greater than zero means the row
        /// already exists. Zero or a negative value means insert. For example, 0 inserts and 15
        /// updates row 15. Like InsertRow and UpdateRow, which it calls, this path runs the
        /// validator, and any messages are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;

            try
            {
                if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    // The update branch leaves rintPKRowJustInserted as passed in, so callers
                    // should read it only after an insert.
                    blnRefreshSuccessful = UpdateRow(vdrPensionExport, ref rlsBLLMessage);
                }
                else
                {
                    blnRefreshSuccessful = InsertRow(vdrPensionExport, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Transactional form of SaveRow, with the same key rule and validation. The connection
        /// and transaction stay under the caller's control.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportRow vdrPensionExport,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;

            try
            {
                if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    // Both branches pass rcnn and rtrn on, so insert and update run inside the
                    // caller's transaction.
                    blnRefreshSuccessful = UpdateRow(vdrPensionExport, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = InsertRow(vdrPensionExport, 
                                        ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        
        /// <summary>
        /// Loads the rows whose beneficiary foreign key equals vintFK, via SelectByFKBeneficiary.
        /// </summary>
        public bool GetRowsByFKBeneficiary(Int32 vintFK,
                                  ref DORVAVO.Datasets.Standard.dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {

                blnRefreshSuccessful = sysclsDALPensionExport.SelectByFKBeneficiary(vintFK, 
                                  ref rdtPensionExport);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        
        /// <summary>
        /// Deletes every row for one beneficiary key with no validation; the result is
        /// DeleteByFKBeneficiary's bool.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(Int32 vintFK)
        {

            bool blnRefreshSuccessful = true;
            clsDALPensionExport sysclsDALPensionExport = new clsDALPensionExport();

            try
            {
                blnRefreshSuccessful = sysclsDALPensionExport.DeleteByFKBeneficiary(vintFK);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        


    }
}
