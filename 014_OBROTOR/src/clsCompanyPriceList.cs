/*
 * Business-layer wrapper around clsDALCompanyPriceList for company price list rows. Each method
 * builds a fresh DAL object, forwards its arguments and returns the DAL's bool, so no state
 * survives between calls. Insert and update paths first call
 * clsCompanyPriceListValidate.ValidateCompanyPriceList, which receives the caller's message list,
 * and reach the DAL only when it returns true. SaveRow picks update or insert from the row's
 * primary key. The overloads taking a SqlConnection and SqlTransaction hand them on, so the write
 * runs inside the caller's transaction. Exceptions are rethrown to the caller.
 */
using System.Collections.Generic;
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using BRASAVEL.Classes.WebAPI.Responses;
using Enums = GalneRen.Portal.Enums;

namespace BRASAVEL
{
    public class clsCompanyPriceList
    {

        #region GeneratedMethods
        /// <summary>
        /// Sets lngFKCompany and lngenmPriceListFrequency to 0 on the caller's row and leaves every
        /// other column as it is. The result is true unless an assignment throws, and in that case
        /// the exception reaches the caller instead of a false return.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow rdrCompanyPriceList)
        {
            bool pblnDefaultingSuccessful = true;
            try
            {
                // After these two assignments neither column holds DBNull, whatever its state
                // before.
                rdrCompanyPriceList.lngFKCompany = 0;

                rdrCompanyPriceList.lngenmPriceListFrequency = 0;
            }
            catch (SqlException ex)
            {
                pblnDefaultingSuccessful = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnDefaultingSuccessful = false;
                throw ex;
            }
            return pblnDefaultingSuccessful;
        }

        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK through SelectRow. Whether an
        /// unmatched key gives false or an empty table is decided by the DAL.
        /// </summary>
        public bool GetCompanyPriceListRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            bool pblnGetDataSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnGetDataSuccesfull = dalCompanyPriceList.SelectRow(vintPK, ref rdtCompanyPriceList);
            }
            catch (SqlException ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            return pblnGetDataSuccesfull;
        }

        /// <summary>
        /// Loads the table through SelectRows, with no filter, into the caller's table.
        /// </summary>
        public bool GetCompanyPriceListRows(ref DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            bool pblnGetDataSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnGetDataSuccesfull = dalCompanyPriceList.SelectRows(ref rdtCompanyPriceList);
            }
            catch (SqlException ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            return pblnGetDataSuccesfull;
        }

        /// <summary>
        /// Deletes the single row with key vintPK and returns the DAL's result unchanged.
        /// </summary>
        public bool DeleteCompanyPriceListRow(int vintPK)
        {
            bool pblnDeleteSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnDeleteSuccesfull = dalCompanyPriceList.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            return pblnDeleteSuccesfull;
        }

        /// <summary>
        /// Calls DeleteRows, which takes no key or filter argument, so the scope of the delete is
        /// set entirely by the DAL.
        /// </summary>
        public bool DeleteCompanyPriceListRows()
        {
            bool pblnDeleteSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnDeleteSuccesfull = dalCompanyPriceList.DeleteRows();
            }
            catch (SqlException ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            return pblnDeleteSuccesfull;
        }

        /// <summary>
        /// Validation runs before any database call. When it fails, the DAL is never reached,
        /// rintPKRowJustInserted keeps the value the caller passed in, and the reasons are in
        /// rlsBLLMessage.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool pblnValidationSuccess = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();
            clsCompanyPriceListValidate blCompanyPriceListValidate = new clsCompanyPriceListValidate();
            try
            {
                // ---------------------------------------------------------------------
                // Pre-Insert Validation
                // ---------------------------------------------------------------------
                if (blCompanyPriceListValidate.ValidateCompanyPriceList(vdrCompanyPriceList, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed by ref, so the DAL writes the new key
                    // straight into the caller's variable.
                    pblnValidationSuccess = dalCompanyPriceList.InsertRow(vdrCompanyPriceList, ref rintPKRowJustInserted);
                }
                else
                {
                    pblnValidationSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            return pblnValidationSuccess;
        }

        /// <summary>
        /// Same flow as the other InsertRow, but the DAL insert uses the caller's connection and
        /// transaction. This method neither opens, commits nor rolls back either of them, so the
        /// caller must finish the transaction after a true or a false result.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool pblnValidationSuccess = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();
            clsCompanyPriceListValidate blCompanyPriceListValidate = new clsCompanyPriceListValidate();
            try
            {
                // ---------------------------------------------------------------------
                // Pre-Insert Validation
                // ---------------------------------------------------------------------
                if (blCompanyPriceListValidate.ValidateCompanyPriceList(vdrCompanyPriceList, ref rlsBLLMessage))
                {
                    // Successful validation..Proceed with insert
                    pblnValidationSuccess = dalCompanyPriceList.InsertRow(vdrCompanyPriceList, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // pre-insert validation failed
                    pblnValidationSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            return pblnValidationSuccess;
        }

        /// <summary>
        /// Runs the same ValidateCompanyPriceList check as InsertRow, then updates through the DAL.
        /// A failed check returns false without touching the database.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool pblnValidationSuccess = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();
            clsCompanyPriceListValidate blCompanyPriceListValidate = new clsCompanyPriceListValidate();
            try
            {
                // ---------------------------------------------------------------------
                // Pre-Update Validation
                // ---------------------------------------------------------------------
                if (blCompanyPriceListValidate.ValidateCompanyPriceList(vdrCompanyPriceList, ref rlsBLLMessage))
                {
                    // The row is handed to the DAL as it is, so the record updated is whichever
                    // one lngPKCompanyPriceList currently names.
                    pblnValidationSuccess = dalCompanyPriceList.UpdateRow(vdrCompanyPriceList);
                }
                else
                {
                    pblnValidationSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            return pblnValidationSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the update joins rcnn and rtrn, and committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool pblnValidationSuccess = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();
            clsCompanyPriceListValidate blCompanyPriceListValidate = new clsCompanyPriceListValidate();
            try
            {
                // ---------------------------------------------------------------------
                // Pre-Update Validation
                // ---------------------------------------------------------------------
                if (blCompanyPriceListValidate.ValidateCompanyPriceList(vdrCompanyPriceList, ref rlsBLLMessage))
                {
                    pblnValidationSuccess = dalCompanyPriceList.UpdateRow(vdrCompanyPriceList, ref rcnn, ref rtrn);
                }
                else
                {
                    pblnValidationSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnValidationSuccess = false;
                throw ex;
            }
            return pblnValidationSuccess;
        }

        /// <summary>
        /// Both paths validate first, so messages may be added to rlsBLLMessage whichever branch
        /// runs, and a false result can come from validation or from the DAL.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool pblnSaveSuccesfull = true;
            try
            {
                // Only a positive key counts as an existing row. For example,
                // lngPKCompanyPriceList 15 goes to UpdateRow and leaves rintPKRowJustInserted
                // untouched, while 0 or any negative value goes to InsertRow, which sets it to the
                // new key on success.
                if (vdrCompanyPriceList.lngPKCompanyPriceList > 0)
                {
                    // UPDATE
                    pblnSaveSuccesfull = UpdateRow(vdrCompanyPriceList, ref rlsBLLMessage);
                }
                else
                {
                    // INSERT
                    pblnSaveSuccesfull = InsertRow(vdrCompanyPriceList, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                pblnSaveSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSaveSuccesfull = false;
                throw ex;
            }
            return pblnSaveSuccesfull;
        }

        /// <summary>
        /// Same key rule as the other SaveRow. Both branches pass on the same connection and
        /// transaction, so saves made with one rtrn are committed or rolled back together when the
        /// caller ends it.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListRow vdrCompanyPriceList, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool pblnSaveSuccesfull = true;
            try
            {
                if (vdrCompanyPriceList.lngPKCompanyPriceList > 0)
                {
                    // UPDATE
                    pblnSaveSuccesfull = UpdateRow(vdrCompanyPriceList, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // INSERT
                    pblnSaveSuccesfull = InsertRow(vdrCompanyPriceList, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                pblnSaveSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnSaveSuccesfull = false;
                throw ex;
            }
            return pblnSaveSuccesfull;
        }

        /// <summary>
        /// Selects the rows whose company foreign key equals vintFK into the caller's table through
        /// SelectByFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            bool pblnGetDataSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnGetDataSuccesfull = dalCompanyPriceList.SelectByFK(vintFK, ref rdtCompanyPriceList);
            }
            catch (SqlException ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            return pblnGetDataSuccesfull;
        }

        /// <summary>
        /// Passes vintFK straight to the DAL's DeleteByFKCompany and returns its result. No
        /// validation or message list is involved.
        /// </summary>
        public bool DeleteRowsByWFKCompany(int vintFK)
        {
            bool pblnDeleteSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();
            try
            {
                pblnDeleteSuccesfull = dalCompanyPriceList.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnDeleteSuccesfull = false;
                throw ex;
            }
            return pblnDeleteSuccesfull;
        }

        #endregion GeneratedMethods

        #region CustomMethods


        /// <summary>
        /// Filters by company key and frequency value together through the DAL. The frequency is
        /// passed as a plain Int32, so the caller supplies the enum's numeric value.
        /// </summary>
        public bool GetCompanyPriceListByCompanyandFrequency(Int32 vlngFKCompany, Int32 vlngenmFrequency, ref DORVAVO.Datasets.Standard.dstCompanyPriceList.tblCompanyPriceListDataTable rdtCompanyPriceList)
        {
            bool pblnGetDataSuccesfull = true;
            clsDALCompanyPriceList dalCompanyPriceList = new clsDALCompanyPriceList();

            try
            {
                pblnGetDataSuccesfull = dalCompanyPriceList.SelectCompanyPriceListByFKCompanyAndFrequency(vlngFKCompany, vlngenmFrequency, ref rdtCompanyPriceList);
            }
            catch (SqlException ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            catch (Exception ex)
            {
                pblnGetDataSuccesfull = false;
                throw ex;
            }
            return pblnGetDataSuccesfull;
        }

        #endregion CustomMethods
    }
}
