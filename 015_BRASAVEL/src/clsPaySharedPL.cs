using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data.Common;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System.Xml.Serialization;
using BRASAVEL;

namespace BRASAVEL
{
    #region PaySharedPL
    /// <summary>
    /// Contains all methods related to PaySharedPL
    /// </summary>
    public class clsPaySharedPL
    {
        #region GetPaySharedPLRow
        /// <summary>
        /// Calls the DAL for the selection of rows from tblPaySharedPL. The data is filled in to the referenced dataset rdtPaySharedPL
        /// </summary>
        /// <param name="rdtPaySharedPL">Dataset that is referenced</param>
        /// <param name="vintPK">The ID of the row to return</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetPaySharedPLRow(int vintPK,
            ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // The result starts as true and is replaced by whatever the DAL returns, so the DAL
            // alone decides success for a plain select.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                // The DAL fills the referenced table that the caller passed in. The caller reads
                // rows from that table, not from a return value.
                blnSuccess = oDALPaySharedPL.SelectRow(vintPK, ref rdtPaySharedPL);
            }
            catch (SqlException exc)
            {
                // This assignment is never seen by the caller because the exception is rethrown at
                // once. Database errors reach the caller as exceptions, never as a false result.
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // Other exceptions are also rethrown. A false result from this method therefore
                // only ever comes from the DAL itself.
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetPaySharedPLRows
        /// <summary>
        /// Calls the DAL for the selection of rows from tblPaySharedPL. The data is filled in to the referenced dataset rdtPaySharedPL
        /// </summary>
        /// <param name="rdtPaySharedPL">Dataset that is referenced</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetPaySharedPLRows(
            ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // No filter is applied here, so every row the DAL selects from tblPaySharedPL is
            // loaded into the caller's table.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.SelectRows(ref rdtPaySharedPL);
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

        #region DeletePaySharedPLRow
        /// <summary>
        /// Calls the DAL to delete a record from tblPaySharedPL.
        /// </summary>
        /// <param name="vintPK">The ID of the row that is to be deleted</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeletePaySharedPLRow(int vintPK)
        {
            // Deletes by primary key only. Whether a missing key gives false or true depends on
            // the DAL.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.DeleteRow(vintPK);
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

        #region DeletePaySharedPLRows
        /// <summary>
        /// Calls the DAL to delete every row from tblPaySharedPL.
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeletePaySharedPLRows()
        {
            // Removes every row in tblPaySharedPL with no filter and no validation. Callers must
            // be sure nothing else still depends on these rows.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.DeleteRows();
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
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblPaySharedPL
        /// </summary>
        /// <param name="vdrPaySharedPL">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Insert runs validation first. A false result may mean validation failed, and in that
            // case rlsBLLMessage holds the reasons and nothing is written.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate oPaySharedPLValidate = new clsPaySharedPLValidate();            
            try
            {
                // Validation adds its messages to the caller's list, so messages from earlier
                // calls on the same list stay in it.
                if (oPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is only set when validation passes. Otherwise it keeps
                    // the value the caller passed in.
                    blnSuccess = oDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted);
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
        /// Calls the validation and the DAL to insert the data passed in into a new record in tblPaySharedPL
        /// </summary>
        /// <param name="vdrPaySharedPL">Datarow that is to be inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool InsertRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload runs inside the caller's connection and transaction. This method never
            // commits or rolls back; that stays with the caller.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate oPaySharedPLValidate = new clsPaySharedPLValidate();
            try
            {
                // A validation failure returns false without touching the transaction. The caller
                // must decide whether to roll back the work already done in it.
                if (oPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref straight through, so
                    // anything the DAL changes on them is visible to the caller.
                    blnSuccess = oDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Calls the validation and the DAL to update the data passed in into a new record in tblPaySharedPL
        /// </summary>
        /// <param name="vdrPaySharedPL">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update validates with the same rules as insert before any database write.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate oPaySharedPLValidate = new clsPaySharedPLValidate();
            try
            {
                if (oPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // The DAL identifies the row to update from the data row itself. This method
                    // does not check that the key is greater than zero.
                    blnSuccess = oDALPaySharedPL.UpdateRow(vdrPaySharedPL);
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
        /// Calls the validation and the DAL to update the data passed in into a new record in tblPaySharedPL
        /// </summary>
        /// <param name="vdrPaySharedPL">Datarow that is to be updated the database</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool UpdateRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. Commit and rollback belong to the
            // caller who owns rcnn and rtrn.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate oPaySharedPLValidate = new clsPaySharedPLValidate();
            try
            {
                if (oPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction, so it is only permanent once the
                    // caller commits.
                    blnSuccess = oDALPaySharedPL.UpdateRow(vdrPaySharedPL, ref rcnn, ref rtrn);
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
        /// <param name="vdrPaySharedPL">The data row to be saved</param>
        /// <param name="rintPKRowJustInserted">Reference to the variable that will return the fk just inserted</param>
        /// <param name="rlsBLLMessage">Collection of error messages encountered during validation</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow goes through UpdateRow or InsertRow, which call the validator first. If
            // validation fails, rlsBLLMessage holds the reasons and nothing is written.
            bool blnSuccess = true;
            try
            {
                // A key above zero means the row already exists and is updated. Zero or a negative
                // key means a new row is inserted. For example, lngPKPaySharedPL = 0 inserts, and
                // 57 updates row 57.
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    blnSuccess = UpdateRow(vdrPaySharedPL, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is only set on the insert branch. After an update it
                    // keeps the value the caller passed in.
                    blnSuccess = InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// <param name="vdrPaySharedPL">The data row to be updated or inserted into the database</param>
        /// <param name="rintPKRowJustInserted">A variable is returned that will identify the newly inserted value</param>
        /// <param name="rlsBLLMessage">A reference to the collection of error messages that are encountered 
        /// during validation</param>
        /// <param name="rcnn">The connection instance</param>
        /// <param name="rtrn">The transaction instance</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool SaveRow(dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional SaveRow, with the same rule that a key above zero updates
            // and anything else inserts. Validation runs first here too, in UpdateRow or InsertRow.
            bool blnSuccess = true;
            try
            {
                // The decision rests only on the key held in the row, so a row copied from an
                // existing record without clearing its key will overwrite that record.
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    blnSuccess = UpdateRow(vdrPaySharedPL, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // Both branches use the caller's connection and transaction. Nothing is
                    // committed here.
                    blnSuccess = InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted, ref rlsBLLMessage,
                        ref rcnn, ref rtrn);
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

        #region GetRowsByFKPay
        /// <summary>
        /// Calls the DAL for the selection of rows from tblPaySharedPL. The data is filled in to the referenced dataset rdtPaySharedPL
        /// </summary>
        /// <param name="rdtPaySharedPL">Dataset that is referenced</param>
        /// <param name="vintFK">The foreign key of the row to return</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetRowsByFKPay(int vintFK,
            ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // This selects the shared parental pay rows that hang off one pay record.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                // The boolean comes straight from the DAL. DoesPreviousPayHavePaySharedPLRecord
                // relies on it as its answer.
                blnSuccess = oDALPaySharedPL.SelectByFKPay(vintFK, ref rdtPaySharedPL);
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

        #region GetRowsByFKPartnerDetails
        /// <summary>
        /// Calls the DAL for the selection of rows from tblPaySharedPL. The data is filled in to the referenced dataset rdtPaySharedPL
        /// </summary>
        /// <param name="rdtPaySharedPL">Dataset that is referenced</param>
        /// <param name="vintFK">The foreign key of the row to return</param>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool GetRowsByFKPartnerDetails(int vintFK,
            ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // This selects rows by the partner details foreign key rather than by pay record.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.SelectByFKPartnerDetails(vintFK, ref rdtPaySharedPL);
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

        #region DeleteRowsByFKPay
        /// <summary>
        /// Calls the DAL to delete the records from tblPaySharedPL that belong to the given pay record.
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            // This deletes every tblPaySharedPL row for the given pay record, with no validation.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.DeleteByFKPay(vintFK);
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

        #region DeleteRowsByFKPartnerDetails
        /// <summary>
        /// Calls the DAL to delete the records from tblPaySharedPL that belong to the given partner details.
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DeleteRowsByFKPartnerDetails(int vintFK)
        {
            // This deletes every tblPaySharedPL row linked to the given partner details, with no
            // validation.
            bool blnSuccess = true;
            clsDALPaySharedPL oDALPaySharedPL = new clsDALPaySharedPL();
            try
            {
                blnSuccess = oDALPaySharedPL.DeleteByFKPartnerDetails(vintFK);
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

        #region DoesPreviousPayHavePaySharedPLRecord
        /// <summary>
        /// checks does the member have an entry in the PaySharedPL table
        /// and therefore has been set up for SL
        /// </summary>
        /// <returns>A bool to confirm the database action succeeded or not</returns>
        public bool DoesPreviousPayHavePaySharedPLRecord(int intFKEmployee)
        {
            //Declare booleans
            bool blnSuccess = false;

            //Declare datasets
            dstPay.tblPayDataTable dtPay = new dstPay.tblPayDataTable();
            // The local table is filled only to get the select result. Its rows are discarded when
            // the method returns.
            dstPaySharedPL.tblPaySharedPLDataTable dtPaySharedPL = new dstPaySharedPL.tblPaySharedPLDataTable();

            // The pay row is created from dtPay's schema so the pay lookup has a typed row to
            // fill.
            dstPay.tblPayRow drPay;
            // The check spans two tables: first the latest closed pay for the employee, then any
            // shared parental pay rows for that pay.
            clsPay oPay = new clsPay();
            // A separate instance is used for the lookup. It holds no state, so this behaves the
            // same as calling the method on the current object.
            clsPaySharedPL oPaySharedPL = new clsPaySharedPL();

            // The result defaults to false. It becomes true only when both the pay lookup and the
            // shared parental pay lookup return true.
            try
            {
                //Initialise datarow pay
                drPay = (dstPay.tblPayRow)dtPay.NewRow();

                //Get the latest pay record
                if (oPay.GetLatestClosedPayRecordByFKEmployee(intFKEmployee, ref drPay))
                {
                    //Try and locate a record in the payshared table that corresponds to the latest pay
                    if (oPaySharedPL.GetRowsByFKPay(drPay.lngPKPay, ref dtPaySharedPL))
                    {
                        // True here means the DAL reported success for the select on the latest
                        // closed pay's lngPKPay. If the employee has no closed pay record, the
                        // result stays false.
                        blnSuccess = true;
                    }
                }
            }
            catch (SqlException exc)
            {
                // Exceptions from either lookup are rethrown, so the caller never gets a false
                // result from a database error.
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
