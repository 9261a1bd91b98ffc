using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business wrapper over clsDALPaySAP for per-pay statutory payment rows. Every method builds a
    /// new DAL object per call and keeps no state between calls. Any exception from the data layer
    /// is thrown on to the caller, never swallowed.
    /// </summary>
    public class clsPaySAP
    {
        #region Row Methods

        #region GetByPK
        /// <summary>
        /// Get a tblPaySAP row from the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <param name="rdtPaySAP">tblPaySAPDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPaySAPRow(int vintPK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            try
            {
                // The result is the DAL's own boolean, passed through unchanged. Rows are loaded
                // into the table the caller passes by ref.
                clsDALPaySAP cls = new clsDALPaySAP();

                return cls.SelectRow(vintPK, ref rdtPaySAP);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region GetAll
        /// <summary>
        /// Get all tblPaySAP rows.
        /// </summary>
        /// <param name="rdtPaySAP">tblPaySAPDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPaySAPRows(ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            try
            {
                clsDALPaySAP cls = new clsDALPaySAP();

                // Loads every tblPaySAP row. No filter is applied at this layer, so the caller
                // gets whatever the DAL returns for the whole table.
                return cls.SelectRows(ref rdtPaySAP);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByPK
        /// <summary>
        /// Deletes a tblPaySAP row based on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <returns>Boolean</returns>
        public Boolean DeletePaySAPRow(int vintPK)
        {
            try
            {
                clsDALPaySAP cls = new clsDALPaySAP();

                // No check is made that vintPK exists or is positive. A zero or unknown key is
                // passed straight to the DAL, and its boolean is returned.
                return cls.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteRows
        /// <summary>
        /// Deletes all tblPaySAP rows.
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean DeletePaySAPRows()
        {
            try
            {
                clsDALPaySAP cls = new clsDALPaySAP();

                // Removes every tblPaySAP row in one call. Nothing here limits the call to a pay
                // or an employee, so callers must only use it where clearing the whole table is
                // intended.
                return cls.DeleteRows();
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region InsertRow
        /// <summary>
        /// Insert a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, but every path either sets it again or throws. The initial value is
            // therefore never what is returned.
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                //Validate
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is only set by the DAL on this path. When validation
                    // fails it keeps whatever value the caller passed in.
                    blnRtn = cls.InsertRow(vdrPaySAP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                // This assignment has no effect on the result, because the exception is thrown on
                // before blnRtn is returned.
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Insert a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                //Validate
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    // The insert joins the caller's open connection and transaction. The row only
                    // becomes permanent if the caller commits.
                    blnRtn = cls.InsertRow(vdrPaySAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region UpdateRow
        /// <summary>
        /// Updates a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                //Validate
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    blnRtn = cls.UpdateRow(vdrPaySAP);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Updates a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                //Validate
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction. This method neither opens nor closes
                    // the connection.
                    blnRtn = cls.UpdateRow(vdrPaySAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Saves a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow chooses between insert and update but, unlike InsertRow and UpdateRow, never
            // calls clsPaySAPValidate. rlsBLLMessage is accepted and left untouched, so a caller
            // that needs the business rules checked must use InsertRow or UpdateRow.
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();

            try
            {
                // A positive lngPKPaySAP means the row already exists and is updated. Zero or a
                // negative value means a new row is inserted. For example, 0 leads to an insert,
                // and 42 leads to an update of row 42.
                if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    // On the update path rintPKRowJustInserted is not written, so it keeps the
                    // caller's value.
                    blnRtn = cls.UpdateRow(vdrPaySAP);
                }
                else
                {
                    blnRtn = cls.InsertRow(vdrPaySAP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Saves a tblPaySAP row.
        /// </summary>
        /// <param name="vdrPaySAP">tblPaySAPRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPaySAP cls = new clsDALPaySAP();

            try
            {
                // Same insert-or-update rule as the other SaveRow: positive key means update, zero
                // or negative means insert. Here both branches use the caller's connection and
                // transaction.
                if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    blnRtn = cls.UpdateRow(vdrPaySAP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = cls.InsertRow(vdrPaySAP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #endregion

        #region FK Methods

        #region GetRowsByFK
        /// <summary>
        /// Gets PaySAP records by the FK of Pay
        /// </summary>
        /// <param name="vintFK">int - FK of Pay</param>
        /// <param name="rdtPaySAP">DataTable - returned PaySAP rows</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKPay(int vintFK, ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            try
            {
                clsDALPaySAP cls = new clsDALPaySAP();

                // Loads the PaySAP rows that belong to one pay. The boolean comes from the DAL,
                // and it is what DoesPreviousPayHavePaySAPRecord treats as "found".
                return cls.SelectByFKPay(vintFK, ref rdtPaySAP);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByFK
        /// <summary>
        /// Deletes PaySAP records by the FK of Pay
        /// </summary>
        /// <param name="vintFK">int - FK of Pay</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            try
            {
                clsDALPaySAP cls = new clsDALPaySAP();

                // Deletes every PaySAP row for the given pay in one call. It runs outside any
                // transaction, so it cannot be rolled back together with other changes.
                return cls.DeleteByFKPay(vintFK);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #endregion

        #region Business Specific Methods

        /// <summary>
        /// Method for checking to see whether the previous pay the employee was closed for
        /// had a PaySAP record or not.
        /// </summary>
        /// <param name="intFKEmployee">FKEmployee of the employee to check</param>
        /// <returns>true/false</returns>
        public bool DoesPreviousPayHavePaySAPRecord(int intFKEmployee)
        {
            // False is the answer whenever the employee has no closed pay, or when the PaySAP
            // lookup reports false.
            bool blnFound = false;
            dstPay.tblPayDataTable dtPay;
            dstPay.tblPayRow drPay;
            dstPaySAP.tblPaySAPDataTable dtPaySAP = new dstPaySAP.tblPaySAPDataTable();

            clsPay cls = new clsPay();
            // A second clsPaySAP is created even though this method already runs on one. It holds
            // no state, so either instance gives the same result.
            clsPaySAP cls2 = new clsPaySAP();
            try
            {
                dtPay = new dstPay.tblPayDataTable();
                // This row is created from dtPay but never added to it. It only serves as a holder
                // that GetLatestClosedPayRecordByFKEmployee fills by ref with the latest closed
                // pay.
                drPay = dtPay.NewtblPayRow();

                // Only the most recent closed pay is checked. Open pays and any earlier closed
                // pays play no part in the answer.
                if (cls.GetLatestClosedPayRecordByFKEmployee(intFKEmployee, ref drPay) == true)
                {
                    // The answer rests on the boolean from GetRowsByFKPay, not on counting the
                    // rows in dtPaySAP. Whether an empty result counts as found therefore depends
                    // on what that DAL call returns.
                    if (cls2.GetRowsByFKPay(drPay.lngPKPay, ref dtPaySAP) == true)
                    {
                        blnFound = true;
                    }
                }
            }
            catch (SqlException e)
            {
                // Setting this before the rethrow has no effect, because the method exits through
                // the exception instead of returning.
                blnFound = false;
                throw e;
            }
            catch (Exception e)
            {
                blnFound = false;
                throw e;
            }

            return blnFound;
        }

        #endregion

    }
}
