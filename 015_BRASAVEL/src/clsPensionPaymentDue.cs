/*
 * Wraps clsDALPensionPaymentDue for pension-payment-due rows, creating a fresh DAL object in each
 * method and returning the DAL's bool. Reads and deletes go straight to the DAL by primary key, by
 * foreign key (Group or Beneficiary), or with no argument. Inserts and updates pass through
 * clsPensionPaymentDueValidate first: InsertRow and UpdateRow call the DAL only when it returns
 * true, and SaveRow reuses those two methods, so every insert and update path here is validated.
 * Overloads with rcnn and rtrn run on the caller's connection and transaction without committing
 * or rolling back. Exceptions are rethrown, so false means a refusal, not a failure.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, and validator and DAL objects are made per call, so one instance can serve
    /// any number of calls.
    /// </summary>
    public class clsPensionPaymentDue
    {
        #region  SelectRow Method

        /// <summary>
        /// Passes vintPK and the caller's table by ref to the DAL's SelectRow; the table reference
        /// may come back filled or replaced, and the DAL's bool is returned.
        /// </summary>
        public bool GetPensionPaymentDueRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.SelectRow(vintPK, ref rdtPensionPaymentDue);
            }
            catch (SqlException exc)
            {
                // A database error leaves through this rethrow rather than as a false result, so
                // callers need a try block around every method here.
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion SelectRow Method

        #region SelectRows Method
        /// <summary>
        /// The DAL's SelectRows gets only the table; no filter is applied at this layer.
        /// </summary>
        public bool GetPensionPaymentDueRows(ref DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.SelectRows(ref rdtPensionPaymentDue);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion SelectRows Method

        #region DeleteRow Method

        /// <summary>
        /// Deletes the row keyed by vintPK through the DAL with no validation; no overload takes
        /// rcnn and rtrn, so this delete cannot join a caller's transaction through this class.
        /// </summary>
        public bool DeletePensionPaymentDueRow(int vintPK)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion DeleteRow Method

        #region DeleteRows Method

        /// <summary>
        /// No argument reaches the DAL's DeleteRows, so which rows go is decided there; this class
        /// adds no guard before it runs.
        /// </summary>
        public bool DeletePensionPaymentDueRows()
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion DeleteRows Method

        #region InsertRow Method

        /// <summary>
        /// Validates, then inserts without a caller transaction. The new key comes back through
        /// rintPKRowJustInserted only if the DAL writes it, and rlsBLLMessage is handed to the
        /// validator so it can add messages.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            clsPensionPaymentDueValidate objPensionPaymentDueValidate = new clsPensionPaymentDueValidate();

            try
            {
                // The DAL runs only on true; a false result skips the insert entirely and leaves
                // rintPKRowJustInserted as the caller passed it.
                if (objPensionPaymentDueValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionPaymentDue.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted);
                }
                else
                {
                    // False with no exception marks a validation refusal, and rlsBLLMessage is
                    // where the validator can explain it.
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Same validate-then-insert rule on the caller's rcnn and rtrn; nothing here commits or
        /// rolls back, so after a false result or an exception the caller decides what happens to
        /// the transaction.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            clsPensionPaymentDueValidate objPensionPaymentDueValidate = new clsPensionPaymentDueValidate();

            try
            {
                if (objPensionPaymentDueValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn go by ref, so the DAL works on the caller's own variables.
                    blnResult = objDALPensionPaymentDue.InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        #endregion InsertRow Method

        #region UpdateRow Method

        /// <summary>
        /// Validates, then updates from the row's own content; no key is passed separately, so the
        /// target of the update comes from the row.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            clsPensionPaymentDueValidate objPensionPaymentDueValidate = new clsPensionPaymentDueValidate();

            try
            {
                if (objPensionPaymentDueValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionPaymentDue.UpdateRow(vdrPensionPaymentDue);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional update: the same validation gate, then the DAL's UpdateRow with rcnn and
        /// rtrn; a refused validation writes nothing into the transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            clsPensionPaymentDueValidate objPensionPaymentDueValidate = new clsPensionPaymentDueValidate();

            try
            {
                if (objPensionPaymentDueValidate.ValidatePensionPaymentDue(vdrPensionPaymentDue, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALPensionPaymentDue.UpdateRow(vdrPensionPaymentDue, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion UpdateRow Method

        #region SaveRow Method
        /// <summary>
        /// Chooses update or insert from the row's key and goes through UpdateRow or InsertRow, so
        /// the validator runs and any messages are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {              
                    //if the PK is greater than 0 then we have an existing record otherwise we have a new one.
                    if (vdrPensionPaymentDue.lngPKPensionPaymentDue > 0)
                    {
                        // Example: lngPKPensionPaymentDue 15 is above 0, so this calls UpdateRow,
                        // which validates first; rintPKRowJustInserted is not touched on this
                        // path.
                        blnResult = UpdateRow(vdrPensionPaymentDue, ref rlsBLLMessage);
                    }
                    else
                    {
                        // A key of 0 or a negative key inserts; InsertRow validates first and
                        // passes rintPKRowJustInserted by ref to the DAL for the new key.
                        blnResult = InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rlsBLLMessage);
                    }
             
            }
            catch (SqlException exc)
            {
                // Exceptions from UpdateRow or InsertRow have already been rethrown there, and
                // they leave here again as exceptions, not as false.
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional save on the caller's connection and transaction, with the same key rule
        /// and validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            try
            {
                
                    //if the PK is greater than 0 then we have an existing record otherwise we have a new one.
                    if (vdrPensionPaymentDue.lngPKPensionPaymentDue > 0)
                    {
                        // Example: a key of 3 updates through the caller's connection and
                        // transaction using the transactional UpdateRow overload, which still
                        // validates.
                        blnResult = UpdateRow(vdrPensionPaymentDue, ref rlsBLLMessage, ref rcnn, ref rtrn);
                    }
                    else
                    {
                        // A key of 0 or below goes to the transactional InsertRow overload, so
                        // validation runs and rtrn is neither committed nor rolled back here.
                        blnResult = InsertRow(vdrPensionPaymentDue, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                    }
                
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion SaveRow Method

        #region  SelectRowsByFK Method
        /// <summary>
        /// Fills the caller's table through the DAL's SelectByFKGroup for foreign key vintFK; the
        /// table goes by ref and the DAL's bool comes back unchanged.
        /// </summary>
        public bool GetRowsByFKGroup(int vintFK, ref DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.SelectByFKGroup(vintFK, ref rdtPensionPaymentDue);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Works like GetRowsByFKGroup but matches on the Beneficiary foreign key through
        /// SelectByFKBeneficiary.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK, ref DORVAVO.Datasets.Standard.dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.SelectByFKBeneficiary(vintFK, ref rdtPensionPaymentDue);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion SelectRowsByFK Method

        #region DeleteRowsByFK Method
        /// <summary>
        /// Deletes by the Group foreign key through the DAL, with no validation and no transaction
        /// parameter; several rows may share one foreign-key value, so one call may remove many.
        /// </summary>
        public bool DeleteRowsByFKGroup(int vintFK)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.DeleteByFKGroup(vintFK);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        /// <summary>
        /// Beneficiary-key counterpart of DeleteRowsByFKGroup, likewise with no validation step and
        /// no rcnn or rtrn.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnResult = true;
            DORVAVO.clsDALPensionPaymentDue objDALPensionPaymentDue = new DORVAVO.clsDALPensionPaymentDue();

            try
            {
                blnResult = objDALPensionPaymentDue.DeleteByFKBeneficiary(vintFK);
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
        #endregion DeleteRowsByFK Method
    }
}
