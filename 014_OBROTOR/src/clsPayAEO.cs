/*
 * Business layer for pay AEO rows: each method creates a clsDALPayAEO, forwards its arguments and
 * returns the data layer's bool. Insert and update run clsPayAEOValidate first and reach the data
 * layer only when it passes, and SaveRow picks insert or update from the row's primary key. Each
 * insert, update and save has a second overload that passes a caller's SqlConnection and
 * SqlTransaction through. Exceptions are rethrown, so a false return comes only from validation or
 * the data layer.
 */
namespace BRASAVEL
{
    using DORVAVO;
    using DORVAVO.Datasets.Standard;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPayAEO
    {
        /// <summary>
        /// Resets every listed column to zero, an empty string or
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE. It leaves lngPKPayAEO untouched, so a later
        /// SaveRow still takes the update path if the row already had a positive key. Nothing here
        /// calls the database, and the method returns true whenever no setter throws.
        /// </summary>
        public bool SetRowDefaults(ref dstPayAEO.tblPayAEORow rdrPayAEO)
        {
            bool blnSuccess = true;
            try
            {
                rdrPayAEO.lngFKPay = 0;
                rdrPayAEO.lngFKLUAEO = 0;
                rdrPayAEO.lngFKEmployeeAEO = 0;
                rdrPayAEO.dblAmount = 0.0;
                rdrPayAEO.dblBFLoanAmount = 0.0;
                rdrPayAEO.dblBFLoanDeduction = 0.0;
                rdrPayAEO.dblAdminCharge = 0.0;
                rdrPayAEO.dblCFDeficitAmount = 0.0;
                rdrPayAEO.dblCFPERAmount = 0.0;
                rdrPayAEO.strReason = "";
                rdrPayAEO.dtmStartDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPayAEO.dtmEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrPayAEO.lngenmAEO = 0;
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
        /// Whether an unknown key gives false or an empty table is decided by
        /// clsDALPayAEO.SelectRow.
        /// </summary>
        public bool GetPayAEORow(int vintPK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectRow(vintPK, ref rdtPayAEO);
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
        /// SelectRows takes no key or filter.
        /// </summary>
        public bool GetPayAEORows(ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectRows(ref rdtPayAEO);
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
        /// Deletes by primary key; the bool comes straight from DeleteRow with no validation in
        /// front of it.
        /// </summary>
        public bool DeletePayAEORow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key or filter and no validation step.
        /// </summary>
        public bool DeletePayAEORows()
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.DeleteRows();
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
        /// Runs ValidatePayAEO before any database work. On failure it returns false without
        /// calling the data layer. The message list passed by ref is the one handed to the
        /// validator, so anything it adds reaches the caller. rintPKRowJustInserted is set only by
        /// the data layer's InsertRow, so after a failed validation it keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            clsPayAEOValidate ypayaeovalidate = new clsPayAEOValidate();
            try
            {
                if (ypayaeovalidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnSuccess = ydalpayaeo.InsertRow(vdrPayAEO, ref rintPKRowJustInserted);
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
        /// Uses the same validate-then-insert order, but the insert runs on the caller's connection
        /// and transaction. This method neither commits nor rolls back, so the caller owns both and
        /// must end the transaction, including after a false return or an exception.
        /// </summary>
        public bool InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            clsPayAEOValidate ypayaeovalidate = new clsPayAEOValidate();
            try
            {
                if (ypayaeovalidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnSuccess = ydalpayaeo.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates by the key already on the row. The validator is the same one the
        /// insert path uses, so any rule in it applies to both.
        /// </summary>
        public bool UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            clsPayAEOValidate ypayaeovalidate = new clsPayAEOValidate();
            try
            {
                if (ypayaeovalidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnSuccess = ydalpayaeo.UpdateRow(vdrPayAEO);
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
        /// Transactional update; as with the insert overload, commit and rollback are left to the
        /// caller.
        /// </summary>
        public bool UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            clsPayAEOValidate ypayaeovalidate = new clsPayAEOValidate();
            try
            {
                if (ypayaeovalidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnSuccess = ydalpayaeo.UpdateRow(vdrPayAEO, ref rcnn, ref rtrn);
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
        /// A positive lngPKPayAEO means update, and zero or a negative key means insert. For
        /// example, key 0 goes to InsertRow and receives the new key in rintPKRowJustInserted,
        /// while key 12 goes to UpdateRow and leaves the ref int as passed. Both paths go through
        /// this class's own methods, so validation runs on either.
        /// </summary>
        public bool SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    blnSuccess = this.UpdateRow(vdrPayAEO, ref rlsBLLMessage);
                    return blnSuccess;
                }
                blnSuccess = this.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Makes the same choice as the overload above, with both paths on the caller's
        /// transaction. An insert and an update made through it in one batch therefore commit or
        /// roll back together.
        /// </summary>
        public bool SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    blnSuccess = this.UpdateRow(vdrPayAEO, ref rlsBLLMessage, ref rcnn, ref rtrn);
                    return blnSuccess;
                }
                blnSuccess = this.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Looks rows up through SelectByFKPay. The GetRowsBy methods below follow the same shape
        /// with other keys and return whatever bool the data layer gives.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectByFKPay(vintFK, ref rdtPayAEO);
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

        public bool GetRowsByFKLUAEO(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectByFKLUAEO(vintFK, ref rdtPayAEO);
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

        public bool GetRowsByFKEmployeeAEO(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectByFKEmployeeAEO(vintFK, ref rdtPayAEO);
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
        /// venm is passed as a plain int, so a caller holding an enum value has to cast it.
        /// </summary>
        public bool GetRowsByEnumAEO(int venm, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.SelectByEnumAEO(venm, ref rdtPayAEO);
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
        /// Deletes through DeleteByFKPay with no validation step and no transaction parameter.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.DeleteByFKPay(vintFK);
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
        /// Uses the same shape as DeleteRowsByFKPay, keyed on the LU AEO foreign key.
        /// </summary>
        public bool DeleteRowsByFKLUAEO(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.DeleteByFKLUAEO(vintFK);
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
        /// Uses the same shape again, keyed on the employee AEO foreign key.
        /// </summary>
        public bool DeleteRowsByFKEmployeeAEO(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPayAEO ydalpayaeo = new clsDALPayAEO();
            try
            {
                blnSuccess = ydalpayaeo.DeleteByFKEmployeeAEO(vintFK);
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
