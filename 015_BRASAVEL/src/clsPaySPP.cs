/*
 * Provides the business-layer entry point for pay SPP records. Each public method creates a fresh
 * clsDALPaySPP, passes its arguments through, and returns the boolean that the data layer reports.
 * Reads fill a typed tblPaySPPDataTable that the caller supplies. The overloads that take a
 * SqlConnection and a SqlTransaction run the write on the caller's connection and transaction.
 * InsertRow and UpdateRow run clsPaySPPValidate first and skip the database when validation fails,
 * while SaveRow goes straight to the data layer and picks insert or update from the key. Every
 * catch block rethrows, so a false return comes from validation or from the data layer's own
 * result, never from a caught exception.
 */
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsPaySPP
    {
        /// <summary>
        /// Loads the record keyed by vintPK into rdtPaySPP, which the caller reads after the call.
        /// The result is the data layer's SelectRow result, unchanged.
        /// </summary>
        public bool GetPaySPPRow(int vintPK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.SelectRow(vintPK, ref rdtPaySPP);
            }
            catch (SqlException dbEx)
            {
                // The catch blocks set the result and then rethrow, so the return below is reached
                // only when the data-layer call finished without an exception.
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Fills rdtPaySPP through the data layer's SelectRows, which takes no key or filter from
        /// this method, so the set of rows returned is decided in clsDALPaySPP.
        /// </summary>
        public bool GetPaySPPRows(ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.SelectRows(ref rdtPaySPP);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the record keyed by vintPK and returns the data layer's DeleteRow result as is.
        /// </summary>
        public bool DeletePaySPPRow(int vintPK)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.DeleteRow(vintPK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Takes no argument, so the scope of the delete is set entirely by
        /// clsDALPaySPP.DeleteRows.
        /// </summary>
        public bool DeletePaySPPRows()
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.DeleteRows();
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Validates before inserting. ValidatePaySPP adds its messages to rlsBLLMessage, and on
        /// failure the method returns false without a database call, so rintPKRowJustInserted keeps
        /// the value the caller passed in. On success, rintPKRowJustInserted is passed by reference
        /// to the data layer's InsertRow.
        /// </summary>
        public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            clsPaySPPValidate paySPPValidate = new clsPaySPPValidate();

            try
            {
                if (paySPPValidate.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage))
                {
                    blnResult = dalPaySPP.InsertRow(vdrPaySPP, ref rintPKRowJustInserted);

                }
                else
                {
                    // Validation failed, and the reasons are in rlsBLLMessage for the caller to
                    // show.
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Follows the same validate-then-insert flow, but hands the caller's rcnn and rtrn to the
        /// data layer so the insert can take part in work already under that transaction. This
        /// method neither opens, commits nor closes them.
        /// </summary>
        public bool InsertRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            clsPaySPPValidate paySPPValidate = new clsPaySPPValidate();

            try
            {
                if (paySPPValidate.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage))
                {
                    blnResult = dalPaySPP.InsertRow(vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates and then updates. A failed validation returns false, leaves its messages in
        /// rlsBLLMessage and skips the database.
        /// </summary>
        public bool UpdateRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            clsPaySPPValidate paySPPValidate = new clsPaySPPValidate();

            try
            {
                if (paySPPValidate.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage))
                {
                    blnResult = dalPaySPP.UpdateRow(vdrPaySPP);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of the update. The row is validated, then written through the
        /// caller's rcnn and rtrn, which stay owned by the caller.
        /// </summary>
        public bool UpdateRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            clsPaySPPValidate paySPPValidate = new clsPaySPPValidate();

            try
            {
                if (paySPPValidate.ValidatePaySPP(vdrPaySPP, ref rlsBLLMessage))
                {
                    blnResult = dalPaySPP.UpdateRow(vdrPaySPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }


        /// <summary>
        /// Picks the operation from the key: a positive lngPKPaySPP goes to UpdateRow, and zero or
        /// a negative value goes to InsertRow. No validator is called here, so rlsBLLMessage is
        /// accepted but left unchanged. Example: a row with key 57 is updated and
        /// rintPKRowJustInserted keeps the caller's value, while a row with key 0 is inserted.
        /// </summary>
        public bool SaveRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                if (vdrPaySPP.lngPKPaySPP > 0)//this is an update
                {
                    blnResult = dalPaySPP.UpdateRow(vdrPaySPP);
                }
                else//this is an insert
                {
                    blnResult = dalPaySPP.InsertRow(vdrPaySPP, ref rintPKRowJustInserted);

                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Uses the same positive-key rule as the other SaveRow, but both branches run on the
        /// caller's rcnn and rtrn. Validation is again not performed.
        /// </summary>
        public bool SaveRow(dstPaySPP.tblPaySPPRow vdrPaySPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                if (vdrPaySPP.lngPKPaySPP > 0)//this is an update
                {
                    blnResult = dalPaySPP.UpdateRow(vdrPaySPP, ref rcnn, ref rtrn);
                }
                else//this is an insert
                {
                    blnResult = dalPaySPP.InsertRow(vdrPaySPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }


        /// <summary>
        /// Loads into rdtPaySPP the records linked to the pay key vintFK, using the data layer's
        /// SelectByFKPay.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySPP.tblPaySPPDataTable rdtPaySPP)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.SelectByFKPay(vintFK, ref rdtPaySPP);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }




        /// <summary>
        /// Removes the records linked to the pay key vintFK and returns the result of
        /// DeleteByFKPay.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnResult = true;

            clsDALPaySPP dalPaySPP = new clsDALPaySPP();

            try
            {
                blnResult = dalPaySPP.DeleteByFKPay(vintFK);
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }




        /// <summary>
        /// Looks up the employee's latest closed pay record through clsPay. If none is found, the
        /// result stays false. Otherwise the result is whatever GetRowsByFKPay reports for that pay
        /// key, and the rows it loads into dtblPaySPP are not counted or inspected here.
        /// </summary>
        public bool DoesPreviousPayHavePaySPPRecord(int intFKEmployee)
        {
            bool blnResult = false;

            dstPay.tblPayDataTable dtblPay = new dstPay.tblPayDataTable();
            dstPaySPP.tblPaySPPDataTable dtblPaySPP = new dstPaySPP.tblPaySPPDataTable();

            dstPay.tblPayRow drPay;

            clsPay clsPay = new clsPay();
            clsPaySPP clsPaySPP = new clsPaySPP();

            try
            {
                // NewRow gives a detached row with the tblPay schema for the lookup to fill by
                // reference. The row is not added to dtblPay here.
                drPay = (dstPay.tblPayRow)dtblPay.NewRow();
                if (clsPay.GetLatestClosedPayRecordByFKEmployee(intFKEmployee, ref drPay))
                {
                    // The key of the pay row found above selects the SPP records to look for.
                    if (clsPaySPP.GetRowsByFKPay(drPay.lngPKPay, ref dtblPaySPP))//found previous pay record
                    {
                        blnResult = true;
                    }

                }
            }
            catch (SqlException dbEx)
            {
                blnResult = false;
                throw dbEx;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

    }
}
