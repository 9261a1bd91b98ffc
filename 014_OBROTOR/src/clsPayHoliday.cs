/*
 * Business-layer wrapper for pay holiday rows. Each select, delete, insert, update and save method
 * creates a new clsDALPayHoliday, passes its arguments to the matching data-layer call and returns
 * that call's bool, while database and other errors are rethrown to the caller. Insert and update
 * run clsPayHolidayValidate first and reach the data layer only when it passes, leaving any
 * messages in the caller's list. SaveRow picks update or insert from the row's key. Overloads that
 * take a SqlConnection and SqlTransaction pass them on to the data layer.
 * GetListOfHolidayCreditIssuesByFKCompany walks an employee's closed pays, keeps running
 * holiday-credit totals and reports the first period where a brought-forward figure differs from
 * them.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so instances hold no state between calls and can be created freely, as the
    /// issue check below does for its own lookups.
    /// </summary>
    public class clsPayHoliday
    {
        #region SelectRow/SelectRows
        //The basic selects using various where clauses
            public bool GetPayHolidayRow(int vintPK,
                                         ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            // Starts true and is replaced by the data layer's result. The catch blocks set false
            // but then rethrow, so a failure reaches the caller as an exception, not as a false
            // return.
            Boolean blnRtn = true;
        
            // A new data-layer object on every call; nothing is cached between calls.
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                // The table goes by ref, so the data layer can fill or replace the caller's table
                // for the row with key vintPK.
                blnRtn = clsDALPayHoliday.SelectRow(vintPK,
                                                    ref rdtPayHoliday);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                // Rethrown so the caller sees the SQL error itself rather than a plain false.
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        /// <summary>
        /// Same pattern as GetPayHolidayRow but with no key, so the data layer's SelectRows alone
        /// decides which rows come back.
        /// </summary>
        public bool GetPayHolidayRows(ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.SelectRows(ref rdtPayHoliday);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }
        #endregion
        #region DeleteRow/DeleteRows
        //The basic deletes using various where clauses
            public bool DeletePayHolidayRow(int vintPK)
        {
            // Deletes by primary key with no validation beforehand; the return is the data layer's
            // own flag.
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.DeleteRow(vintPK);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        /// <summary>
        /// Takes no key or filter and goes straight to DeleteRows, so whatever that call removes is
        /// removed without any check here.
        /// </summary>
        public bool DeletePayHolidayRows()
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.DeleteRows();
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }
        #endregion
        #region InsertRow
        /// <summary>
        /// Validation must pass before any write. On failure the data layer is not called, false is
        /// returned and rintPKRowJustInserted keeps the value the caller passed in.
        /// </summary>
        public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, 
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                // The validator gets the caller's message list by ref, so the messages it adds are
                // what the caller reads to explain a false result.
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                     // rintPKRowJustInserted is passed by ref so the data layer can report the new
                     // row's key through it.
                     blnRtn = clsDALPayHoliday.InsertRow(vdrPayHoliday, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same steps as the InsertRow above, but the caller's connection and transaction are
        /// handed to the data layer's transactional InsertRow, so the caller can group this insert
        /// with other writes.
        /// </summary>
        public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, 
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                     blnRtn = clsDALPayHoliday.InsertRow(vdrPayHoliday, 
                                                            ref rintPKRowJustInserted,
                                                            ref rcnn,
                                                            ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion
        #region UpdateRow
        /// <summary>
        /// Updates are validated the same way as inserts. The row's key is not checked here, so the
        /// data layer decides which stored row is changed.
        /// </summary>
        public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();
            
            try
            {
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPayHoliday.UpdateRow(vdrPayHoliday);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow; validation still runs first, and only a passing row is
        /// written on the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();
            
            try
            {
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPayHoliday.UpdateRow(vdrPayHoliday, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion
        #region SaveRow
        //Called from the UI
        public bool SaveRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday,
                            ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
        
            // No validator is called on this path and rlsBLLMessage is neither read nor written,
            // so the write depends only on the key test below and on the data layer.
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            
            try
            {
                // A key above zero means update, anything else means insert. For example,
                // lngPKPayHoliday 17 goes to UpdateRow, while 0 goes to InsertRow.
                if (vdrPayHoliday.lngPKPayHoliday > 0)
                {
                    blnRtn = clsDALPayHoliday.UpdateRow(vdrPayHoliday);
                }
                else
                {
                    // rintPKRowJustInserted changes only on this branch; after an update it keeps
                    // the caller's value.
                    blnRtn = clsDALPayHoliday.InsertRow(vdrPayHoliday,
                                                        ref rintPKRowJustInserted);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        //Called from the UI
        public bool SaveRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday,
                            ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            
            try
            {
                // Same key test as the SaveRow above, with either write sent through the caller's
                // connection and transaction.
                if (vdrPayHoliday.lngPKPayHoliday > 0)
                {
                    blnRtn = clsDALPayHoliday.UpdateRow(vdrPayHoliday, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = clsDALPayHoliday.InsertRow(vdrPayHoliday,
                                                        ref rintPKRowJustInserted,
                                                        ref rcnn,
                                                        ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion

        #region FK Section 1 - These are calls from the FK Tables

        #region SelectByFK


        /// <summary>
        /// Fills rdtPayHoliday with the rows the data layer links to one pay key. The issue check
        /// below calls this once for each closed pay.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK,
                                         ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.SelectByFKPay(vintFK,
                                                                                ref rdtPayHoliday);
             }
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        #endregion

        #region DeleteByFK


        /// <summary>
        /// Removes the rows the data layer links to pay vintFK in one call, with no validation.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnRtn = true;
        
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.DeleteByFKPay(vintFK);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        #endregion        
        
        #region SelectByFKEmployee

        /// <summary>
        /// Selects by employee key rather than pay key, through a separate data-layer query.
        /// </summary>
        public bool GetPayHolidayByFKEmployee(int vintFK,
                                              ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            Boolean blnRtn = true;

            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            try
            {
                blnRtn = clsDALPayHoliday.SelectPayHolidayByFKEmployee(vintFK, ref rdtPayHoliday);
            }
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion
        #endregion
        #region Many Many M:M Section

        /// <summary>
        /// vintFKEmployee picks the employee whose closed pays are checked, and strEmployee is used
        /// only as the prefix of each message. Returns true unless an error is thrown. Findings
        /// come back only through rlstIssues, which is appended to and never cleared, and which
        /// must be non-null once a mismatch is found.
        /// </summary>
        public bool GetListOfHolidayCreditIssuesByFKCompany(int vintFKEmployee,string strEmployee, ref List<string> rlstIssues)
        {
            Boolean blnRtn = true;
            clsPayHoliday clsPayHoliday = new clsPayHoliday();
            dstPayHoliday.tblPayHolidayDataTable dtbPayHoliday = new dstPayHoliday.tblPayHolidayDataTable();
            clsPay clsPay = new clsPay();
            dstPay.tblPayDataTable dtbPay = new dstPay.tblPayDataTable();
            // Running totals, all starting at zero, of what each measure's brought-forward value
            // should be in the next holiday row examined.
            double dblBFHolidayPayCreditsAccrued = 0.00;
            double dblBFHolidayPayCreditsTaken = 0.00;
            double dblBFHolCreditsAdjustment = 0.00;
            // One flag per measure, set at that measure's first mismatch. Each measure is
            // therefore reported at most once per call across all pays, so a call adds between
            // zero and three messages.
            bool blnBFHolidayPayCreditsAccrued = false;
            bool blnBFHolidayPayCreditsTaken = false;
            bool blnBFHolCreditsAdjustment = false; 
            string str = "";

            try
            {
                dtbPay = new dstPay.tblPayDataTable();
                // If this lookup returns false, the loops are skipped and the method returns true
                // with no issues added. Rows are checked in the order the data layer returns them,
                // and the running totals depend on that order.
                if (clsPay.GetRowsForPayStatusClosedByFKEmployee(vintFKEmployee, ref dtbPay))
                {
                    foreach (dstPay.tblPayRow drwPay in dtbPay)
                    {
                        // A fresh table for each pay, so rows already checked for the previous pay
                        // are not checked again.
                        dtbPayHoliday = new dstPayHoliday.tblPayHolidayDataTable();
                        if (clsPayHoliday.GetRowsByFKPay(drwPay.lngPKPay, ref dtbPayHoliday))
                        {
                            foreach (dstPayHoliday.tblPayHolidayRow drwPayHoliday in dtbPayHoliday)
                            {
                                // Example: the total starts at 0. A first row with BF 0 and 2.5
                                // accrued passes, and the total becomes 2.5. A second row with BF
                                // 2.5 and 3 accrued passes, total 5.5. A third row with BF 5
                                // differs, so one Accrued message naming that pay's lngPayWM is
                                // added, and later accrued mismatches are ignored.
                                if (drwPayHoliday.dblBFHolidayPayCreditsAccrued != dblBFHolidayPayCreditsAccrued && blnBFHolidayPayCreditsAccrued == false)
                                {
                                    str = strEmployee + " Holiday Credits Accrued issue for period " + drwPay.lngPayWM;
                                    rlstIssues.Add(str);
                                    blnBFHolidayPayCreditsAccrued = true;
                                }
                                // The total continues from its own sum, not from the row's
                                // brought-forward value, so after a mismatch later rows are still
                                // compared with the computed figure. Formatting to two decimals
                                // and parsing back rounds the sum, so 0.1 + 0.2 becomes 0.3 and
                                // the exact != test above is not tripped by binary fractions. Both
                                // the format and the parse use the current culture, so they agree.
                                dblBFHolidayPayCreditsAccrued = Convert.ToDouble((dblBFHolidayPayCreditsAccrued + drwPayHoliday.dblHolidayPayCreditsAccruedThisPeriod).ToString("################0.00"));
                                
                                // Taken is checked the same way against its own total and flag,
                                // independently of the accrued check on the same row.
                                if (drwPayHoliday.dblBFHolidayPayCreditsTaken != dblBFHolidayPayCreditsTaken && blnBFHolidayPayCreditsTaken == false)
                                {
                                    str = strEmployee + " Holiday Credits Taken issue for period " + drwPay.lngPayWM;
                                    rlstIssues.Add(str);
                                    blnBFHolidayPayCreditsTaken = true;
                                }
                                dblBFHolidayPayCreditsTaken = Convert.ToDouble((dblBFHolidayPayCreditsTaken + drwPayHoliday.dblHolidayPayCreditsTaken).ToString("################0.00"));
                                
                                // The adjustment is compared through dblBFHolCreditsAdjustment but
                                // advanced by dblHolidayCreditsAdjustment, the period's own
                                // adjustment.
                                if (drwPayHoliday.dblBFHolCreditsAdjustment != dblBFHolCreditsAdjustment && blnBFHolCreditsAdjustment == false)
                                {
                                    str = strEmployee + " Holiday Credits Adjustment issue for period " + drwPay.lngPayWM;
                                    rlstIssues.Add(str);
                                    blnBFHolCreditsAdjustment = true;
                                }
                                dblBFHolCreditsAdjustment = Convert.ToDouble((dblBFHolCreditsAdjustment + drwPayHoliday.dblHolidayCreditsAdjustment).ToString("################0.00"));
                            }
                        }
                    }
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            // Reaching here only means no error was thrown. True says nothing about whether issues
            // were found, so callers read rlstIssues.
            return blnRtn;
        }

        #endregion
    }
}
