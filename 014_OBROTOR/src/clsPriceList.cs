/*
 * Provides business-layer access to price list rows through DORVAVO.clsDALPriceList. Each method
 * builds its own data-layer object, forwards its arguments, and returns the data layer's boolean.
 * SetRowDefaults prepares a new row. InsertRow and UpdateRow call clsPriceListValidate and stop
 * with false when it fails. SaveRow picks between them by key, so saves are validated too. The
 * connection/transaction overloads let a caller run these writes inside a transaction it controls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPriceList
    {
        /// <summary>
        /// Sets the name to an empty string and the system flag to false, in place on the row
        /// passed by ref. lngPKPriceList is not assigned, so SaveRow's key test depends on the
        /// value the row already has.
        /// </summary>
        public bool SetRowDefaults(ref dstPriceList.tblPriceListRow rdrPriceList)
        {
            bool blnSuccess = true;

            try
            {
                rdrPriceList.strPriceList = "";
                rdrPriceList.blnSystemPriceList = false;
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table through SelectRow, and returns its
        /// result.
        /// </summary>
        public bool GetPriceListRow(int vintPK, ref dstPriceList.tblPriceListDataTable rdtPriceList)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();

            try
            {
                blnSuccess = objPriceList.SelectRow(vintPK, ref rdtPriceList);
            }
            catch (SqlException sqlex)
            {
                // The exception is rethrown to the caller. A false return only ever comes from the
                // data layer or from failed validation.
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Fills the caller's table through SelectRows, which takes no filter argument.
        /// </summary>
        public bool GetPriceListRows(ref dstPriceList.tblPriceListDataTable rdtPriceList)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();

            try
            {
                blnSuccess = objPriceList.SelectRows(ref rdtPriceList);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes one row by primary key with no validation beforehand. Any check that the price
        /// list may be removed belongs before this call.
        /// </summary>
        public bool DeletePriceListRow(int vintPK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();

            try
            {
                blnSuccess = objPriceList.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// DeleteRows takes no key, so its scope is decided wholly in the data layer.
        /// </summary>
        public bool DeletePriceListRows()
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();

            try
            {
                blnSuccess = objPriceList.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// The validator runs first. If it returns false, the result is false, the data layer is
        /// not called, and rintPKRowJustInserted keeps its incoming value. Otherwise the data
        /// layer's InsertRow receives rintPKRowJustInserted by ref to report the new key.
        /// </summary>
        public bool InsertRow(dstPriceList.tblPriceListRow vdrPriceList, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();
            clsPriceListValidate objValidatePriceList = new clsPriceListValidate();

            try
            {
                if (objValidatePriceList.ValidatePriceList(vdrPriceList, ref rlsBLLMessage))
                {
                    blnSuccess = objPriceList.InsertRow(vdrPriceList, ref rintPKRowJustInserted);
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
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Follows the same flow as the insert above, with rcnn and rtrn forwarded by ref so the
        /// insert joins the caller's transaction. This method never commits, rolls back or closes
        /// them.
        /// </summary>
        public bool InsertRow(dstPriceList.tblPriceListRow vdrPriceList, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();
            clsPriceListValidate objValidatePriceList = new clsPriceListValidate();

            try
            {
                if (objValidatePriceList.ValidatePriceList(vdrPriceList, ref rlsBLLMessage))
                {
                    blnSuccess = objPriceList.InsertRow(vdrPriceList, ref rintPKRowJustInserted,
                                                          ref rcnn, ref rtrn);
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
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates the row only after ValidatePriceList returns true. Otherwise it returns false
        /// and makes no database call.
        /// </summary>
        public bool UpdateRow(dstPriceList.tblPriceListRow vdrPriceList, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();
            clsPriceListValidate objValidatePriceList = new clsPriceListValidate();

            try
            {
                if (objValidatePriceList.ValidatePriceList(vdrPriceList, ref rlsBLLMessage))
                {
                    blnSuccess = objPriceList.UpdateRow(vdrPriceList);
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
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This transactional update hands rcnn and rtrn to the data layer, so the update and the
        /// caller's other writes succeed or roll back together under the caller's control.
        /// </summary>
        public bool UpdateRow(dstPriceList.tblPriceListRow vdrPriceList, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALPriceList objPriceList = new DORVAVO.clsDALPriceList();
            clsPriceListValidate objValidatePriceList = new clsPriceListValidate();

            try
            {
                if (objValidatePriceList.ValidatePriceList(vdrPriceList, ref rlsBLLMessage))
                {
                    blnSuccess = objPriceList.UpdateRow(vdrPriceList, ref rcnn, ref rtrn);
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
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Chooses the operation by key, going through this class's own methods so validation
        /// applies. For example, lngPKPriceList 3 calls UpdateRow and leaves rintPKRowJustInserted
        /// as passed. A key of 0 or below calls InsertRow, which hands rintPKRowJustInserted to the
        /// data layer once validation passes.
        /// </summary>
        public bool SaveRow(dstPriceList.tblPriceListRow vdrPriceList, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrPriceList.lngPKPriceList > 0)
                {
                    blnSuccess = UpdateRow(vdrPriceList, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = InsertRow(vdrPriceList, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Uses the same key test as the SaveRow above, but calls the transactional overloads so
        /// either path runs inside the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPriceList.tblPriceListRow vdrPriceList, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrPriceList.lngPKPriceList > 0)
                {
                    blnSuccess = UpdateRow(vdrPriceList, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrPriceList, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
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
