using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    #region dstPaySharedPL

    /// <summary>
    /// Class for encapsulating PaySharedPL_
    /// </summary>
    public class clsPaySharedPL
    {



        #region Functions

        #region Select Methods

        /// <summary>
        /// Method that calls local select and output strongly typed dataset.
        /// </summary>
        public bool GetPaySharedPLRow(int vintPK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {

            // Reads one shared pay row by primary key into the caller's table; data-layer errors
            // are rethrown, not returned as false.
            bool blnReturn = true;

            // A new data-layer object is made per call, so calls do not share state.
            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.SelectRow(vintPK, ref rdtPaySharedPL);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                // "throw ex" restarts the stack trace at this line and hides where in the data
                // layer the error began.
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that calls local overloaded selectrows code.
        /// </summary>
        public bool GetPaySharedPLRows(ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {

            // Fills the caller's table with all shared pay rows.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.SelectRows(ref rdtPaySharedPL);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        #endregion Select Methods

        #region Delete Methods

        /// <summary>
        /// Method that overloads local deleterow code.
        /// </summary>
        public bool DeletePaySharedPLRow(int vintPK)
        {

            // Deletes by primary key with no validation beforehand.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that overloads local deleterows code.
        /// </summary>
        public bool DeletePaySharedPLRows()
        {

            // Clears the whole shared pay table with no filter; callers must mean to remove every
            // row.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Delete Methods

        #region Insert Methods

        /// <summary>
        /// Method that calls local validation and inserts PaySharedPL_
        /// </summary>
        public bool InsertRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // When validation fails it returns false and skips the insert; messages from the
            // validator are left in rlsBLLMessage.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                //Local validation (ensures record is valid before attempted add)
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // The new key is returned only from this call; on failed validation
                    // rintPKRowJustInserted is left unchanged.
                    blnReturn = clsDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }


        /// <summary>
        /// Method that calls local overloaded insertrow code.
        /// NOTE: This method will be used by the DB portability functionality called only by initialisation form and not the client app
        /// </summary>
        public bool InsertRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional insert: uses the caller's connection and transaction, and commit or
            // rollback is left to the caller.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                //Local validation (ensures record is valid before attempted add)
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // Connection and transaction go by reference, so any replacement made by the
                    // data layer reaches the caller.
                    blnReturn = clsDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        #endregion Insert Methods

        #region Update Methods

        /// <summary>
        /// Method that calls local validation and updates PaySharedPL_
        /// </summary>
        public bool UpdateRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Validation runs before the update, so an invalid row never reaches the database.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                //Local validation (ensures record is valid before attempted update)
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    blnReturn = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Method that calls local overloaded updaterow code.
        /// </summary>
        public bool UpdateRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Update within the caller's transaction; this method does not end or close it.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                //Local validation (ensures record is valid before attempted update)
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    blnReturn = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Update Methods

        #region Save

        /// <summary>
        /// Method that outputs the PK of the record just added and also referenced by the callee data row object.
        /// </summary>
        public bool SaveRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Saving goes through InsertRow and UpdateRow, so the row is validated and any
            // messages are added to rlsBLLMessage.
            bool blnReturn = true;

            try
            {
                // A key above zero means an existing row, which is updated; zero or below means a
                // new row, which is inserted.
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    //do update
                    blnReturn = UpdateRow(vdrPaySharedPL, ref rlsBLLMessage);
                }
                else
                {
                    //do insert
                    blnReturn = InsertRow(vdrPaySharedPL, ref  rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Method that outputs the PK of the record just added and also referenced by the callee data row object.
        /// </summary>
        public bool SaveRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of SaveRow, with the same key test and validation.
            bool blnReturn = true;

            try
            {
                // Uses the same key rule as the non-transactional overload, so both save paths
                // agree.
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    //do update
                    blnReturn = UpdateRow(vdrPaySharedPL, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    //do insert
                    blnReturn = InsertRow(vdrPaySharedPL, ref  rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Save

        #region Select FK Methods


        /// <summary>
        /// Method that overloads local select by Pay code.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {

            // Returns the shared pay rows whose pay foreign key equals vintFK.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.SelectByFKPay(vintFK, ref rdtPaySharedPL);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Method that overloads local select by PartnerDetails code.
        /// </summary>
        public bool GetRowsByFKPartnerDetails(int vintFK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {

            // Returns the shared pay rows that belong to the partner details key vintFK.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.SelectByFKPartnerDetails(vintFK, ref rdtPaySharedPL);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Select FK Methods

        #region Delete By FK Methods

        /// <summary>
        /// Method that overloads local deleterows by Pay code.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {

            // Deletes every shared pay row for the given pay key, for example before that pay
            // record is removed.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.DeleteByFKPay(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary>
        /// Method that overloads local deleterows by PartnerDetails code.
        /// </summary>
        public bool DeleteRowsByFKPartnerDetails(int vintFK)
        {

            // Deletes every shared pay row for the given partner details key.
            bool blnReturn = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnReturn = clsDALPaySharedPL.DeleteByFKPartnerDetails(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion Delete By FK Methods

        #endregion Functions

    }
    #endregion dstPaySharedPL

}
