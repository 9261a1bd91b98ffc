/*
 * Business-layer access to EYUNI rows. Each method makes a fresh DORVAVO.clsDALEYUNI, passes its
 * arguments to the matching data call and returns that call's boolean. Reads fill a typed table
 * the caller passes by ref, and deletes work by key, by foreign key or over all rows. Insert,
 * update and save first call clsEYUNIValidate.ValidateEYUNI and reach the data layer only when it
 * returns true. Overloads that take a connection and a transaction pass both through unchanged,
 * and exceptions are rethrown to the caller rather than reported as false.
 */
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields. Each method builds its own data-access object, so an instance carries no
    /// state from one call to the next.
    /// </summary>
    public class clsEYUNI
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtEYUNI. The boolean is whatever the data
        /// layer's SelectRow reports, so this layer does not decide how a missing key is signalled.
        /// </summary>
        public bool GetEYUNIRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.SelectRow(vintPK, ref rdtEYUNI);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of GetEYUNIRow

        /// <summary>
        /// Fills rdtEYUNI from the data layer's SelectRows. No filter is applied here, and the
        /// table is not cleared at this layer before the call.
        /// </summary>
        public bool GetEYUNIRows(ref DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.SelectRows(ref rdtEYUNI);
                
                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of GetEYUNIRows

        /// <summary>
        /// Deletes by primary key with no validation or existence check first. What happens for a
        /// key that matches nothing depends only on DeleteRow's result.
        /// </summary>
        public bool DeleteEYUNIRow(int vintPK)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.DeleteRow(vintPK);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of DeleteEYUNIRow

        /// <summary>
        /// Makes one data-layer call with no key or filter. Use DeleteEYUNIRow or the foreign-key
        /// deletes for anything narrower.
        /// </summary>
        public bool DeleteEYUNIRows()
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.DeleteRows();

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of DeleteEYUNIRows

        /// <summary>
        /// Insert behind a validation gate. When ValidateEYUNI returns false, no data-layer call is
        /// made, the method returns false, and rintPKRowJustInserted keeps whatever value the
        /// caller passed in.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            clsEYUNIValidate clsEYUNIValidate = new clsEYUNIValidate();

            try
            {
                // The caller's list is handed to the validator by ref, so whatever the validator
                // records stays visible to the caller after a false return.
                if (clsEYUNIValidate.ValidateEYUNI(vdrEYUNI,
                    ref rlsBLLMessage))
                {
                    // The new row's key comes back through rintPKRowJustInserted, which is
                    // forwarded by ref to the data layer's InsertRow.
                    blnRtn = clsDALEYUNI.InsertRow(
                            vdrEYUNI,
                            ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of InsertRow

        /// <summary>
        /// Same gate as the plain InsertRow, but the write runs on the caller's rcnn and rtrn.
        /// Nothing here commits or rolls back, so after a false return or an exception, ending the
        /// transaction is up to the caller.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            clsEYUNIValidate clsEYUNIValidate = new clsEYUNIValidate();

            try
            {
                if (clsEYUNIValidate.ValidateEYUNI(vdrEYUNI,
                    ref rlsBLLMessage))
                {
                    // The connection and transaction are forwarded by ref together with the key
                    // parameter. This keeps the insert inside whatever transaction the caller
                    // already began.
                    blnRtn = clsDALEYUNI.InsertRow(
                            vdrEYUNI,
                            ref rintPKRowJustInserted,
                            ref rcnn,
                            ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of InsertRow

        /// <summary>
        /// Validates the row and writes it through UpdateRow only when validation passes. A failed
        /// check returns false before any database work is done.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();
            clsEYUNIValidate clsEYUNIValidate = new clsEYUNIValidate();

            try
            {
                if (clsEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    // The row itself is the only argument, so the data layer takes the key of the
                    // row to update from vdrEYUNI.
                    blnRtn = clsDALEYUNI.UpdateRow(vdrEYUNI);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of UpdateRow

        /// <summary>
        /// Transactional update with the same validation gate. rcnn and rtrn are forwarded
        /// unchanged, and this method never ends the transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();
            clsEYUNIValidate clsEYUNIValidate = new clsEYUNIValidate();

            try
            {
                if (clsEYUNIValidate.ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    blnRtn = clsDALEYUNI.UpdateRow(vdrEYUNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnRtn = false;

                throw sqlExp;
            }
            catch (Exception Exp)
            {
                blnRtn = false;

                throw Exp;
            }
            return blnRtn;
        }//End of UpdateRow

        /// <summary>
        /// Chooses update when lngPKEYUNI is above zero and insert otherwise; this path first
        /// runs the validator.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                // Validation runs once here, and the data layer is then called directly instead of
                // through this class's InsertRow or UpdateRow. Those methods would run
                // ValidateEYUNI a second time.
                if (!new clsEYUNIValidate().ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrEYUNI.lngPKEYUNI > 0)
                {
                    blnRtn = clsDALEYUNI.UpdateRow(vdrEYUNI);
                }
                else
                {
                    blnRtn = clsDALEYUNI.InsertRow(vdrEYUNI, ref rintPKRowJustInserted);
                }

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of SaveRow

        /// <summary>
        /// Transactional SaveRow with the same key test and the same validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                // Uses the same order as the plain SaveRow. A failed validation returns false
                // before any work on rcnn or rtrn, so the caller still has an untouched
                // transaction to commit or roll back.
                if (!new clsEYUNIValidate().ValidateEYUNI(vdrEYUNI, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrEYUNI.lngPKEYUNI > 0)
                {
                    blnRtn = clsDALEYUNI.UpdateRow(vdrEYUNI, ref rcnn, ref rtrn);
                }
                else
                {
                    // Both branches pass rcnn and rtrn by ref, so an update or an insert chosen by
                    // the key test joins the same caller transaction.
                    blnRtn = clsDALEYUNI.InsertRow(vdrEYUNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//End of SaveRow

        #region "Foreign keys"
        
        /// <summary>
        /// Passes vintFK to the data layer's SelectByFKEYU to fill rdtEYUNI. The table is not
        /// cleared here first.
        /// </summary>
        public bool GetRowsByFKEYU(int vintFK,
            ref DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.SelectByFKEYU(vintFK, ref rdtEYUNI);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//GetRowsByFKEYU

        /// <summary>
        /// Same lookup pattern, keyed on the LUNICode foreign key through SelectByFKLUNICode.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK,
            ref DORVAVO.Datasets.Standard.dstEYUNI.tblEYUNIDataTable rdtEYUNI)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.SelectByFKLUNICode(vintFK, ref rdtEYUNI);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//GetRowsByFKLUNICode

        /// <summary>
        /// Passes vintFK to DeleteByFKEYU with no validation. The method takes no connection or
        /// transaction, so it cannot join a transaction used by the overloads above.
        /// </summary>
        public bool DeleteRowsByFKEYU(int vintFK)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.DeleteByFKEYU(vintFK);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//DeleteRowsByFKEYU

        /// <summary>
        /// Delete counterpart of GetRowsByFKLUNICode. Like the other foreign-key delete, it has no
        /// validation step and no transaction parameters.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnRtn = true;
            DORVAVO.clsDALEYUNI clsDALEYUNI = new DORVAVO.clsDALEYUNI();

            try
            {
                blnRtn = clsDALEYUNI.DeleteByFKLUNICode(vintFK);

                return blnRtn;
            }
            catch (System.Data.SqlClient.SqlException sqlexp)
            {
                blnRtn = false;

                throw sqlexp;
            }
            catch (Exception exp)
            {
                blnRtn = false;

                throw exp;
            }
        }//DeleteRowsByFKLUNICode
        #endregion
    }//End of class clsEYUNI
}//End of namespace
