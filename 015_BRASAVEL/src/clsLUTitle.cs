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
    #region LUTitle
    /// <summary>
    /// Contains all methods related to LUTitle
    /// </summary>
    public class clsLUTitle
    {
        #region GetLUTitleRow
        /// <summary>
        /// Calls the DAL for the selection of rows from tblLUTitle. The data is filled in to the referenced dataset rdtLUTitle
        /// </summary>
        /// <param name="rdtLUTitle">Dataset that is referenced</param>
        /// <param name="vintPK">The ID of the row to return</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetLUTitleRow(int vintPK,
            ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            // The key lookup fills the caller's referenced tblLUTitle table. The DAL's result is
            // returned unchanged.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            try
            {
                // Whether a missing key gives false or an empty table depends on the DAL.
                blnSuccess = oDALLUTitle.SelectRow(vintPK, ref rdtLUTitle);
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

        #region GetLUTitleRows
        /// <summary>
        /// Calls the DAL for the selection of rows from tblLUTitle. The data is filled in to the referenced dataset rdtLUTitle
        /// </summary>
        /// <param name="rdtLUTitle">Dataset that is referenced</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetLUTitleRows(
            ref dstLUTitle.tblLUTitleDataTable rdtLUTitle)
        {
            // Loads every title lookup entry, with no filter, into the caller's table.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            try
            {
                blnSuccess = oDALLUTitle.SelectRows(ref rdtLUTitle);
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

        #region DeleteLUTitleRow
        /// <summary>
        /// Calls the DAL to delete a record from tblLUTitle.
        /// </summary>
        /// <param name="vintPK">The ID of the row that is to be deleted</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteLUTitleRow(int vintPK)
        {
            // Deletes one title by key. Rows elsewhere that refer to this title are not checked
            // here.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            try
            {
                blnSuccess = oDALLUTitle.DeleteRow(vintPK);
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

        #region DeleteLUTitleRows
        /// <summary>
        /// Calls the DAL to delete every row from tblLUTitle.
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteLUTitleRows()
        {
            // Removes every title lookup entry, with no filter or validation.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            try
            {
                blnSuccess = oDALLUTitle.DeleteRows();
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
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblLUTitle
        /// </summary>
        /// <param name="vdrLUTitle">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs before insert, and failures are reported through rlsBLLMessage with
            // a false result.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate oLUTitleValidate = new clsLUTitleValidate();            
            try
            {
                // Messages are appended to the caller's list, so the list may already hold entries
                // from earlier calls.
                if (oLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    // The new key is written back only when validation passes and the DAL inserts.
                    blnSuccess = oDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted);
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
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblLUTitle
        /// </summary>
        /// <param name="vdrLUTitle">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstLUTitle.tblLUTitleRow vdrLUTitle, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The transactional insert leaves commit and rollback to the owner of rcnn and rtrn.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate oLUTitleValidate = new clsLUTitleValidate();
            try
            {
                // On a validation failure nothing is written in the transaction, but the
                // transaction stays open for the caller.
                if (oLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnSuccess = oDALLUTitle.InsertRow(vdrLUTitle, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Calls the validation and the DAL to update the data passed in into a new record in tblLUTitle
        /// </summary>
        /// <param name="vdrLUTitle">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update uses the same validator as insert, so the same rules apply to both.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate oLUTitleValidate = new clsLUTitleValidate();
            try
            {
                if (oLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnSuccess = oDALLUTitle.UpdateRow(vdrLUTitle);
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
        /// Calls the validation and the DAL to update the data passed in into a new record in tblLUTitle
        /// </summary>
        /// <param name="vdrLUTitle">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The transactional update joins the caller's transaction and only becomes permanent
            // when the caller commits.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle = new clsDALLUTitle();
            clsLUTitleValidate oLUTitleValidate = new clsLUTitleValidate();
            try
            {
                if (oLUTitleValidate.ValidateLUTitle(vdrLUTitle, ref rlsBLLMessage))
                {
                    blnSuccess = oDALLUTitle.UpdateRow(vdrLUTitle, ref rcnn, ref rtrn);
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
        /// <param name="vdrLUTitle">The data row to be saved</param>
        /// <param name="rintPKRowJustInserted">Reference to the variable that will return the fk just inserted</param>
        /// <param name="rlsBLLMessage">Collection of error messages encountered during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow validates through InsertRow or UpdateRow, which fill rlsBLLMessage.
            bool blnSuccess = true;
            try
            {
                // A lngPKLUTitle greater than zero updates an existing title. Zero or below
                // inserts a new one.
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnSuccess = UpdateRow(vdrLUTitle, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this insert branch.
                    blnSuccess = InsertRow(vdrLUTitle, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// <param name="vdrLUTitle">The data row to be updated or inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstLUTitle.tblLUTitleRow vdrLUTitle,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This transactional save has the same update-or-insert rule and the same validation step.
            bool blnSuccess = true;
            try
            {
                // The branch depends only on the key stored in the row passed in.
                if (vdrLUTitle.lngPKLUTitle > 0)
                {
                    blnSuccess = UpdateRow(vdrLUTitle, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrLUTitle, ref rintPKRowJustInserted, 
                        ref rlsBLLMessage, ref rcnn, ref rtrn);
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

        #region GetPKFromTitleName
        /// <summary>
        /// Calls the DAL to get the PK by passing in the name
        /// </summary>
        /// <param name="vstrTitle">the title to retrieve the PK from</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetPKFromTitleName(ref dstLUTitle.tblLUTitleDataTable rdtLUTitle,
            string vstrTitle, 
            ref int rlngPKLUTitle)
        {
            // On success, the caller gets back both the filled table and the key from its first
            // row.
            bool blnSuccess = true;
            clsDALLUTitle oDALLUTitle  = new clsDALLUTitle();
            try
            {
                // The DAL fills rdtLUTitle with the rows matching vstrTitle. Any rows already in
                // the caller's table may affect which row is first.
                blnSuccess = oDALLUTitle.SelectPKFromTitle(ref rdtLUTitle, vstrTitle);
                if (blnSuccess)
                {
                    // Only the first row is read. If several titles match, the others are ignored,
                    // and the first row must exist whenever the DAL reports success.
                    dstLUTitle.tblLUTitleRow drLUTitle = (dstLUTitle.tblLUTitleRow)(rdtLUTitle.Rows[0]);
                    // rlngPKLUTitle is left as the caller passed it when the DAL returns false.
                    rlngPKLUTitle = drLUTitle.lngPKLUTitle;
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
    }
    #endregion
}
