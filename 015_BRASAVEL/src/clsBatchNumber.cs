using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data.Common;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Xml.Serialization;

namespace BRASAVEL
{
    #region BatchNumber
    /// <summary>
    /// Contains all methods related to BatchNumber
    /// </summary>
    public class clsBatchNumber
    {
        #region GetBatchNumberRow
        /// <summary>
        /// Calls the DAL for the selection of rows from tblBatchNumber. The data is filled in to the referenced dataset rdtBatchNumber
        /// </summary>
        /// <param name="rdtBatchNumber">Dataset that is referenced</param>
        /// <param name="vintPK">The ID of the row to return</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetBatchNumberRow(int vintPK,
            ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            // The result comes straight from the DAL select into the caller's referenced
            // tblBatchNumber table.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            try
            {
                blnSuccess = oDALBatchNumber.SelectRow(vintPK, ref rdtBatchNumber);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetBatchNumberRows
        /// <summary>
        /// Calls the DAL for the selection of rows from tblBatchNumber. The data is filled in to the referenced dataset rdtBatchNumber
        /// </summary>
        /// <param name="rdtBatchNumber">Dataset that is referenced</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetBatchNumberRows(
            ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            // Loads every batch number row, with no filter.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            try
            {
                blnSuccess = oDALBatchNumber.SelectRows(ref rdtBatchNumber);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion 

        #region DeleteBatchNumberRow
        /// <summary>
        /// Calls the DAL to delete a record from tblBatchNumber.
        /// </summary>
        /// <param name="vintPK">The ID of the row that is to be deleted</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteBatchNumberRow(int vintPK)
        {
            // Deletes a single batch number by key, with no validation.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            try
            {
                blnSuccess = oDALBatchNumber.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeleteBatchNumberRows
        /// <summary>
        /// Calls the DAL to delete every row from tblBatchNumber.
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteBatchNumberRows()
        {
            // Removes every row in tblBatchNumber, with no filter or validation.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            try
            {
                blnSuccess = oDALBatchNumber.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertRow
        /// <summary>
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblBatchNumber
        /// </summary>
        /// <param name="vdrBatchNumber">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation comes first. A false result with messages in rlsBLLMessage means nothing
            // was inserted.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate oBatchNumberValidate = new clsBatchNumberValidate();            
            try
            {
                // The validator appends to the caller's message list rather than replacing it.
                if (oBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    // The new key is written back only after a successful validated insert.
                    blnSuccess = oDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted);
                }
                else
                {
                    //There is validation to sort out before it can be inserted
                    blnSuccess = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertRow-Transaction
        /// <summary>
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblBatchNumber
        /// </summary>
        /// <param name="vdrBatchNumber">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The transactional insert uses the caller's connection and transaction and never
            // commits them itself.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate oBatchNumberValidate = new clsBatchNumberValidate();
            try
            {
                if (oBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnSuccess = oDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //There is validation to sort out before it can be inserted
                    blnSuccess = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion 

        #region UpdateRow
        /// <summary>
        /// Calls the validation and the DAL to update the data passed in into a new record in tblBatchNumber
        /// </summary>
        /// <param name="vdrBatchNumber">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update runs the same batch number validation as insert before writing.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate oBatchNumberValidate = new clsBatchNumberValidate();
            try
            {
                if (oBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnSuccess = oDALBatchNumber.UpdateRow(vdrBatchNumber);
                }
                else
                {
                    //There is validation to sort out before it can be inserted
                    blnSuccess = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region UpdateRow-Transaction
        /// <summary>
        /// Calls the validation and the DAL to update the data passed in into a new record in tblBatchNumber
        /// </summary>
        /// <param name="vdrBatchNumber">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The transactional update's result is only permanent once the caller commits rtrn.
            bool blnSuccess = true;
            clsDALBatchNumber oDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate oBatchNumberValidate = new clsBatchNumberValidate();
            try
            {
                if (oBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnSuccess = oDALBatchNumber.UpdateRow(vdrBatchNumber, ref rcnn, ref rtrn);
                }
                else
                {
                    //There is validation to sort out before it can be inserted
                    blnSuccess = false;
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Calls the correct method to update or insert depending on whether the PK has been set on the
        /// passed in data row
        /// </summary>
        /// <param name="vdrBatchNumber">The data row to be saved</param>
        /// <param name="rintPKRowJustInserted">Reference to the variable that will return the fk just inserted</param>
        /// <param name="rlsBLLMessage">Collection of error messages encountered during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow validates through InsertRow or UpdateRow, which append any messages to
            // rlsBLLMessage.
            bool blnSuccess = true;
            try
            {
                // A lngPKBatchNumber greater than zero updates the existing row. Zero or a
                // negative value inserts a new row.
                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    blnSuccess = UpdateRow(vdrBatchNumber, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is changed only on this insert branch.
                    blnSuccess = InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region SaveRow-Transaction
        /// <summary>
        /// Calls the correct method to update or insert depending on whether the PK has been set on the
        /// passed in data row
        /// </summary>
        /// <param name="vdrBatchNumber">The data row to be updated or inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This transactional save has the same key rule and validates before writing. Commit stays
            // with the caller.
            bool blnSuccess = true;
            try
            {
                // The choice between update and insert rests only on the key already in the row.
                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    blnSuccess = UpdateRow(vdrBatchNumber, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, 
                        ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                // Database errors are rethrown to the caller rather than turned into a false
                // result.
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
    }
    #endregion
}
