/*
 * Wraps a data-access class for PaySMP rows. Each method creates its own clsDALPaySMP, forwards
 * one select, insert, update or delete, returns that call's bool and rethrows any exception.
 * Inserts and updates first go through clsPaySMPValidate and return false without writing when it
 * rejects the row. SaveRow picks update or insert from lngPKPaySMP and does not validate. The
 * connection-and-transaction overloads pass rcnn and rtrn through to the data-access call.
 * DoesPreviousPayHavePaySMPRecord first asks clsPay for an employee's latest closed pay record,
 * then looks up PaySMP rows keyed to that record's pay key.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so each call depends only on its arguments and the database. A second
    /// instance behaves the same as the current one.
    /// </summary>
    public class clsPaySMP
    {
        #region Methods

        /// <summary>
        /// Fills rdtPaySMP with the row whose primary key is vintPK by passing the table by ref to
        /// SelectRow, and returns SelectRow's result unchanged.
        /// </summary>
        public bool GetPaySMPRow(int vintPK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRet = clsDALPaySMP.SelectRow(vintPK, ref rdtPaySMP);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Fills rdtPaySMP through SelectRows with no key or filter. The bool comes straight from
        /// the data-access call.
        /// </summary>
        public bool GetPaySMPRows(ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRet = clsDALPaySMP.SelectRows(ref rdtPaySMP);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Deletes one PaySMP row by primary key. No validation or related-row check happens first.
        /// </summary>
        public bool DeletePaySMPRow(int vintPK)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRet = clsDALPaySMP.DeleteRow(vintPK);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Calls DeleteRows with no key, filter or transaction. Callers should treat it as a bulk
        /// delete, not a single-record one.
        /// </summary>
        public bool DeletePaySMPRows()
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRet = clsDALPaySMP.DeleteRows();
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Validates the row, then inserts it. The new key comes back through rintPKRowJustInserted
        /// only when validation passes. On failure the method returns false, rlsBLLMessage holds
        /// the reasons, and nothing is written.
        /// </summary>
        public bool InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                //Validation
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRet = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Takes the same validate-then-insert steps, but the data-access insert receives rcnn and
        /// rtrn by ref, so it commits or rolls back with the caller's other writes.
        /// </summary>
        public bool InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                //Validation
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRet = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Validates, then updates. The target record comes from the key inside vdrPaySMP, because
        /// no key is passed separately.
        /// </summary>
        public bool UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                //Validation
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRet = clsDALPaySMP.UpdateRow(vdrPaySMP);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Transactional update: a valid row is written through the caller's connection and
        /// transaction, and an invalid one returns false with messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                //Validation
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRet = clsDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = false;
                }

            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Does not validate. A row with lngPKPaySMP above zero is updated, and any other row is
        /// inserted. rlsBLLMessage is accepted but not touched here.
        /// </summary>
        public bool SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                //-------Update if the PK is present . Insert otherwised
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    // Example: lngPKPaySMP = 15 comes here and rintPKRowJustInserted stays as
                    // passed. With 0, the else branch inserts and sets it to the new key.
                    blnRet = clsDALPaySMP.UpdateRow(vdrPaySMP);
                }
                else
                {
                    blnRet = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
                }
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Makes the same choice between update and insert by key. Both branches carry rcnn and
        /// rtrn, so either write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                //-------Update if the PK is present . Insert otherwised
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    blnRet = clsDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRet = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Fills rdtPaySMP with the rows that SelectByFKPay returns for pay key vintFK.
        /// DoesPreviousPayHavePaySMPRecord relies on this method's return value.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRet = clsDALPaySMP.SelectByFKPay(vintFK, ref rdtPaySMP);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Deletes PaySMP rows by pay foreign key in a single data-access call, outside any caller
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRet = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            
            try
            {
                blnRet = clsDALPaySMP.DeleteByFKPay(vintFK);
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        /// <summary>
        /// Answers in two steps whether the employee's most recent closed pay has PaySMP data.
        /// First GetLatestClosedPayRecordByFKEmployee fills drPreviousPayRecord, then
        /// GetRowsByFKPay runs with that record's lngPKPay. For example, if employee 7's latest
        /// closed pay has key 1200, the second lookup uses 1200. The result is true only when both
        /// calls return true.
        /// </summary>
        public bool DoesPreviousPayHavePaySMPRecord(int intFKEmployee)
        {
            // Starts at false, so every path that does not reach the inner success branch reports
            // no record.
            bool blnRet = false;

            // Both tables are local. The pay table only supplies a row for the lookup to fill. The
            // PaySMP table receives rows that are dropped when the method returns, so callers that
            // need them must query again.
            dstPay.tblPayDataTable tblPayDataTable = new dstPay.tblPayDataTable();
            dstPaySMP.tblPaySMPDataTable tblPaySMPDataTable = new dstPaySMP.tblPaySMPDataTable();
            dstPay.tblPayRow drPreviousPayRecord;
            clsPay clsPay = new clsPay();
            clsPaySMP clsPaySMP = new clsPaySMP();

            try
            {
                // NewtblPayRow builds a row with the pay table's schema without adding it to the
                // table. It is passed by ref so the lookup can fill it or replace it.
                drPreviousPayRecord = tblPayDataTable.NewtblPayRow();
                //-------Get the PreviousClosedPayRecord by IDEmployee
                if (clsPay.GetLatestClosedPayRecordByFKEmployee(intFKEmployee, ref drPreviousPayRecord))
                    {
                        //-------Get the tblPaySMP by FKPay
                        if (clsPaySMP.GetRowsByFKPay(drPreviousPayRecord.lngPKPay, 
                            ref tblPaySMPDataTable))
                        {
                            // This outcome depends only on the bool from GetRowsByFKPay, not on
                            // how many rows landed in tblPaySMPDataTable. So an empty result
                            // counts as a record or not according to how SelectByFKPay reports it.
                            blnRet = true;
                        }
                        else
                        {
                            //-------No Record
                            blnRet = false;
                        }
                    }
                    else
                    {
                        //-------No Record
                        blnRet = false;
                    }
            }
            //-----Exceptions are caught, rethrown for a higher level to catch and finish program gracefully
            catch (SqlException SQLex)
            {
                blnRet = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRet = false;
                throw ex;
            }
            return blnRet;
        }

        #endregion
    }
}
