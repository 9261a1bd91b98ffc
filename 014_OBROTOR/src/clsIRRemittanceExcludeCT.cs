/*
 * Business-layer access to IRRemittanceExcludeCT rows. Each method delegates to a fresh
 * QUAVOLIX.clsDALIRRemittanceExcludeCT and returns its boolean. Reads fill a typed table the
 * caller passes by ref, and deletes target one key, one foreign-key value or the whole table.
 * InsertRow and UpdateRow write only after clsIRRemittanceExcludeCTValidate passes, and SaveRow
 * picks one of them by key, so it gets the same gate. Overloads with a connection and transaction
 * forward both unchanged and never end the transaction.
 */
using System;
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields. Every method creates its own data-access object, so one instance can serve
    /// any number of calls with nothing carried between them.
    /// </summary>
    public class clsIRRemittanceExcludeCT
    {
        /// <summary>
        /// Loads the row keyed by vintPK into rdtIRRemittanceExcludeCT. Whether an unknown key
        /// gives false or an empty table depends only on the data layer's SelectRow.
        /// </summary>
        public bool GetIRRemittanceExcludeCTRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.SelectRow(vintPK, ref rdtIRRemittanceExcludeCT);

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
        }//End of GetIRRemittanceExcludeCTRow

        /// <summary>
        /// Fills the caller's table from SelectRows. No filter or paging is applied, and the table
        /// is not cleared at this layer before the call.
        /// </summary>
        public bool GetIRRemittanceExcludeCTRows(ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.SelectRows(ref rdtIRRemittanceExcludeCT);
                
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
        }//End of GetIRRemittanceExcludeCTRows

        /// <summary>
        /// Deletes by primary key with no validation or existence check. A key that matches nothing
        /// is reported only through DeleteRow's result.
        /// </summary>
        public bool DeleteIRRemittanceExcludeCTRow(int vintPK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteRow(vintPK);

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
        }//End of DeleteIRRemittanceExcludeCTRow

        /// <summary>
        /// Makes one data-layer call with no key or filter. The key and foreign-key deletes below
        /// are the narrower options.
        /// </summary>
        public bool DeleteIRRemittanceExcludeCTRows()
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteRows();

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
        }//End of DeleteIRRemittanceExcludeCTRows

        /// <summary>
        /// Insert behind a validation gate. If ValidateIRRemittanceExcludeCT returns false, nothing
        /// is written, the method returns false, and rintPKRowJustInserted keeps the value the
        /// caller passed.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            clsIRRemittanceExcludeCTValidate clsIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();

            try
            {
                // The caller's own list goes to the validator by ref, so whatever the validator
                // records is still there for the caller to read after a false return.
                if (clsIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,
                    ref rlsBLLMessage))
                {
                    // On success, the new key arrives through rintPKRowJustInserted, which is
                    // forwarded by ref to the data layer's InsertRow.
                    blnRtn = clsDALIRRemittanceExcludeCT.InsertRow(
                            vdrIRRemittanceExcludeCT,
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
        /// Transactional insert with the same gate. The data layer writes on rcnn and rtrn, and
        /// commit or rollback stays with the caller, including after a false return or an
        /// exception.
        /// </summary>
        public bool InsertRow(
            QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            clsIRRemittanceExcludeCTValidate clsIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();

            try
            {
                // When this check fails, neither rcnn nor rtrn is touched, so the caller can still
                // commit any earlier work in the same transaction or roll it back.
                if (clsIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT,
                    ref rlsBLLMessage))
                {
                    blnRtn = clsDALIRRemittanceExcludeCT.InsertRow(
                            vdrIRRemittanceExcludeCT,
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
        /// Validates first and calls UpdateRow only when the check passes. A failed check means no
        /// database call and a false return.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate clsIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();

            try
            {
                if (clsIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
                {
                    // Only the row is passed, so the data layer takes the row to update from the
                    // values in vdrIRRemittanceExcludeCT.
                    blnRtn = clsDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT);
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
        /// Transactional update with the same gate. rcnn and rtrn are forwarded by ref, and this
        /// method never commits or rolls back.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();
            clsIRRemittanceExcludeCTValidate clsIRRemittanceExcludeCTValidate = new clsIRRemittanceExcludeCTValidate();

            try
            {
                if (clsIRRemittanceExcludeCTValidate.ValidateIRRemittanceExcludeCT(vdrIRRemittanceExcludeCT, ref rlsBLLMessage))
                {
                    // Same data-layer call as the plain UpdateRow, plus the caller's connection
                    // and transaction, so the update joins work already done under rtrn.
                    blnRtn = clsDALIRRemittanceExcludeCT.UpdateRow(vdrIRRemittanceExcludeCT, ref rcnn, ref rtrn);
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
        /// Chooses update or insert from the row's key; like InsertRow and UpdateRow it calls the
        /// validator first, so rlsBLLMessage is filled when validation fails.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                // The key tested is lngPKReportIRRemittance. Example: a value of 7 routes to
                // UpdateRow and leaves rintPKRowJustInserted untouched. A value of 0 or -3 routes
                // to InsertRow, which is the only path that can set it.
                if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
                {
                    blnRtn = UpdateRow(vdrIRRemittanceExcludeCT, ref rlsBLLMessage);
                }
                else
                {
                    // This calls the class's own InsertRow rather than the data layer directly.
                    // The validator therefore runs exactly once on either branch, inside the
                    // method that is called.
                    blnRtn = InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Transactional form of SaveRow with the same key rule and the same validation.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                // Uses the same routing on lngPKReportIRRemittance as the plain SaveRow. The
                // chosen transactional overload gets rcnn and rtrn by ref, so the write happens
                // under the caller's transaction.
                if (vdrIRRemittanceExcludeCT.lngPKReportIRRemittance > 0)
                {
                    blnRtn = UpdateRow(vdrIRRemittanceExcludeCT, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert branch also forwards the message list, so validation messages
                    // come back to the caller in the same way as in the non-transactional form.
                    blnRtn = InsertRow(vdrIRRemittanceExcludeCT, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Passes vintFK to SelectByFKLUPayFrequency to fill the caller's table. This layer does
        /// not clear the table before the call.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                // The data layer's boolean is returned as is. Whether finding no matching rows
                // counts as false is decided there, not here.
                blnRtn = clsDALIRRemittanceExcludeCT.SelectByFKLUPayFrequency(vintFK, ref rdtIRRemittanceExcludeCT);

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
        }//GetRowsByFKLUPayFrequency

        /// <summary>
        /// Same lookup pattern, filtered on the Company foreign key through SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.SelectByFKCompany(vintFK, ref rdtIRRemittanceExcludeCT);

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
        }//GetRowsByFKCompany

        /// <summary>
        /// Same lookup pattern, filtered on the LUTaxYear foreign key through SelectByFKLUTaxYear.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.SelectByFKLUTaxYear(vintFK, ref rdtIRRemittanceExcludeCT);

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
        }//GetRowsByFKLUTaxYear

        /// <summary>
        /// Same lookup pattern, filtered on the User foreign key through SelectByFKUser. Like the
        /// other lookups, it does not clear the table first.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTDataTable rdtIRRemittanceExcludeCT)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.SelectByFKUser(vintFK, ref rdtIRRemittanceExcludeCT);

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
        }//GetRowsByFKUser

        /// <summary>
        /// Passes vintFK to DeleteByFKLUPayFrequency with no validation. The method takes no
        /// connection or transaction, so it cannot join one used by the transactional overloads.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteByFKLUPayFrequency(vintFK);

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
        }//DeleteRowsByFKLUPayFrequency

        /// <summary>
        /// Delete counterpart of GetRowsByFKCompany. It has no validation step and no transaction
        /// parameters.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteByFKCompany(vintFK);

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
        }//DeleteRowsByFKCompany

        /// <summary>
        /// Delete counterpart of GetRowsByFKLUTaxYear, with the same lack of validation and
        /// transaction parameters.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteByFKLUTaxYear(vintFK);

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
        }//DeleteRowsByFKLUTaxYear

        /// <summary>
        /// Delete counterpart of GetRowsByFKUser. The data layer's boolean is returned unchanged,
        /// and exceptions reach the caller.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRtn = true;
            QUAVOLIX.clsDALIRRemittanceExcludeCT clsDALIRRemittanceExcludeCT = new QUAVOLIX.clsDALIRRemittanceExcludeCT();

            try
            {
                blnRtn = clsDALIRRemittanceExcludeCT.DeleteByFKUser(vintFK);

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
        }//DeleteRowsByFKUser

        #endregion
    }//End of class clsIRRemittanceExcludeCT
}//End of namespace
