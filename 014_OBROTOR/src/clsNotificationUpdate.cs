using System;
using System.Collections.Generic;
using System.Linq;
using QUAVOLIX;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Business Logic class for NotificationUpdate
    /// </summary>
    public class clsNotificationUpdate
    {
        #region Selects
        /// <summary>
        /// Business logic select row for the NotificationUpdate table
        /// </summary>
        /// <param name="vintPK">NotificationUpdate table primary key.</param>
        /// <param name="rdtNotificationUpdate">A NotificationUpdate dataset taken by reference. </param>
        /// <returns>Returns true/false depending on the success of selecting the row.</returns>
        public bool GetNotificationUpdateRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            // Each call builds its own data-layer object, so this class holds no state between
            // calls and one instance can be reused for any number of selects.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // A false result comes from the data layer and is handed back unchanged. Errors
                // from the data layer do not become false; they reach the caller as exceptions, so
                // callers need both a return-value check and exception handling.
                blnAns = objDALNotificationUpdate.SelectRow(vintPK, ref rdtNotificationUpdate);
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                // The SqlException is caught separately only so that database errors take their
                // own branch. Both branches end the same way by rethrowing, so no database error
                // is ever swallowed here.
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            // This line is reached only when no exception was raised, so the value returned is
            // always the data layer's own answer.
            return blnAns;
        }


        /// <summary>
        /// Select the rows for the NotificationUpdate table
        /// </summary>
        /// <param name="rdtNotificationUpdate">A NotificationUpdate dataset taken by reference. </param>
        /// <returns>Returns true/false depending on the success of the selecting rows for the NotificationUpdate dataset</returns>
        public bool GetNotificationUpdateRows(ref QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            // The table is passed by reference so the data layer can fill it, or replace it, and
            // the caller sees the result. No filter is applied, so every row of the table is
            // requested.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // An empty table is not treated as a failure by this method. Whether no rows gives
                // false is decided only by the data layer's return value.
                blnAns = objDALNotificationUpdate.SelectRows(ref rdtNotificationUpdate);
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Deletes
        /// <summary>
        /// Business logic delete row for the NotificationUpdate table
        /// </summary>
        /// <param name="vintPK">NotificationUpdate table primary key.</param>
        /// <returns>Returns true/false depending on the success of the deleteing the row.</returns>
        public bool DeleteNotificationUpdateRow(int vintPK)
        {
            // The key is passed through without any range check. A zero or negative key goes to
            // the data layer as it is, and what it does with it decides the result.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // Only the data layer's answer is returned. This method runs no check of its own
                // for dependent rows before the delete.
                blnAns = objDALNotificationUpdate.DeleteRow(vintPK);
            }
            catch (SqlException sqlExp)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlExp;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        /// <summary>
        /// Delete the rows for the NotificationUpdate table
        /// </summary>
        /// <returns>Returns true/false depending on the success of the deleteing the rows.</returns>
        public bool DeleteNotificationUpdateRows()
        {
            // No key or filter is taken. The data layer is asked to remove every
            // NotificationUpdate row, so this call must only be used when the whole table is meant
            // to be cleared.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // This call runs on its own, without a caller-supplied connection or transaction,
                // so the delete cannot be grouped with other changes made through this class.
                blnAns = objDALNotificationUpdate.DeleteRows();
            }
            catch (SqlException ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        /// <summary>
        /// Delete rows from the table by the foreign key FKEmployee
        /// </summary>
        /// <param name="vintFK">Foreign key</param>
        /// <returns>Returns true/false depending on success of the deletes.</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // Removes every NotificationUpdate row tied to one employee key. Calling this before
            // the employee row itself is deleted keeps child rows from being left behind that
            // point at a missing employee.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // An employee with no notification updates is passed through like any other key.
                // Whether zero rows deleted counts as success is the data layer's decision.
                blnAns = objDALNotificationUpdate.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;
        }

        #endregion
        #region Inserts
        /// <summary>
        /// Business logic save the NotificationUpdate record
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow. </param>
        /// <param name="rintPKRowJustInserted">An NotificationUpdate primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on success of inserting the NotificationUpdate record.</returns>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation always runs before any database work. If it fails, the insert is never
            // attempted and the reasons are left in rlsBLLMessage for the caller to show.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();
            clsNotificationUpdateValidate objNotificationUpdateValidate = new clsNotificationUpdateValidate();

            try
            {
                // rlsBLLMessage is passed by reference, so messages added by the validator are
                // visible to the caller whatever the outcome. The list should already exist when
                // this is called.
                if (objNotificationUpdateValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed straight to the data layer, which is where
                    // the new key is written back. On the validation-failure path it is never
                    // passed on and keeps whatever value the caller set.
                    blnAns = objDALNotificationUpdate.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }


        /// <summary>
        /// Business logic save the NotificationUpdate record
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow. </param>
        /// <param name="rintPKRowJustInserted">An NotificationUpdate primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on success of inserting the NotificationUpdate record.</returns>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload works on the caller's connection and transaction. The insert takes
            // part in that transaction, and this method neither commits nor rolls it back.
            // Committing or rolling back is left to whoever owns rtrn.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();
            clsNotificationUpdateValidate objNotificationUpdateValidate = new clsNotificationUpdateValidate();

            try
            {
                // If validation fails, the transaction is never touched here. The caller still has
                // to decide whether to roll back any earlier work done in the same transaction.
                if (objNotificationUpdateValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
                {
                    // The connection and transaction go to the data layer by reference, so any
                    // change made to them there is seen by the caller.
                    blnAns = objDALNotificationUpdate.InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Updates
        /// <summary>
        /// Business logic update an NotificationUpdate record.
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on the success of updating the NotificationUpdate record.</returns>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update follows the same order as the insert: validate first, then write. A row
            // that fails validation is never sent to the data layer.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();
            clsNotificationUpdateValidate objNotificationUpdateValidate = new clsNotificationUpdateValidate();

            try
            {
                if (objNotificationUpdateValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
                {
                    // The data layer is given the whole row. Which record is changed depends on
                    // the key held in the row, not on any separate argument.
                    blnAns = objDALNotificationUpdate.UpdateRow(vdrNotificationUpdate);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }


        /// <summary>
        /// Business logic update an NotificationUpdate record.
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on the success of updating the NotificationUpdate record.</returns>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. It joins the caller's transaction and
            // leaves committing or rolling back to the caller.
            bool blnAns = true;
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();
            clsNotificationUpdateValidate objNotificationUpdateValidate = new clsNotificationUpdateValidate();

            try
            {
                if (objNotificationUpdateValidate.ValidateNotificationUpdate(vdrNotificationUpdate, ref rlsBLLMessage))
                {
                    // If an exception is rethrown from here, the transaction stays open in the
                    // caller's hands. The caller must roll it back.
                    blnAns = objDALNotificationUpdate.UpdateRow(vdrNotificationUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    //Failed validation
                    blnAns = false;
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region Saves
        /// <summary>
        /// Save i.e. create or update and NotificationUpdate record.
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow. </param>
        /// <param name="rintPKRowJustInserted">An NotificationUpdate primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <returns>Returns true/false depending on the success of saving the NotificationUpdate record.</returns>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This method goes through UpdateRow and InsertRow, so the row is validated first and
            // any messages are added to rlsBLLMessage.
            bool blnAns = true;

            try
            {
                // The key decides the path. Any key above zero updates; zero or a negative key
                // inserts. For example, lngPKNotificationUpdate 15 updates record 15, while 0
                // creates a new record.
                if (vdrNotificationUpdate.lngPKNotificationUpdate > 0)
                {
                    // On the update path rintPKRowJustInserted is not passed on, so it keeps
                    // whatever value the caller set.
                    blnAns = UpdateRow(vdrNotificationUpdate, ref rlsBLLMessage);
                }
                else
                {
                    // A new row's key must still be zero or negative when it reaches here, or it
                    // would be sent down the update path instead.
                    blnAns = InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }

        /// <summary>
        /// Save i.e. create or update and NotificationUpdate record.
        /// </summary>
        /// <param name="vdrNotificationUpdate">An NotificationUpdate datarow. </param>
        /// <param name="rintPKRowJustInserted">An NotificationUpdate primary key passed by reference.</param>
        /// <param name="rlsBLLMessage">A list of error or status messages passed by reference.</param>
        /// <param name="rcnn">A connection object passed by reference.</param>
        /// <param name="rtrn">A transaction object passed by reference.</param>
        /// <returns>Returns true/false depending on the success of saving the NotificationUpdate record.</returns>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional save. It uses the same key rule and validation as the other
            // SaveRow, and leaves commit and rollback to the caller who owns rtrn.
            bool blnAns = true;

            try
            {
                // A key above zero means update. Any other value means insert, with the new key
                // written back through rintPKRowJustInserted.
                if (vdrNotificationUpdate.lngPKNotificationUpdate > 0)
                {
                    blnAns = UpdateRow(vdrNotificationUpdate, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnAns = InsertRow(vdrNotificationUpdate, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEXP)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw sqlEXP;
            }
            catch (Exception ex)
            {
                //On error pass the exception back to the caller
                blnAns = false;
                throw ex;
            }

            return blnAns;
        }
        #endregion
        #region SelectsByFKs
        /// <summary>
        /// Business logic select rows from the table by the foreign key FKEmployee
        /// </summary>
        /// <param name="vintFK">Foreign key</param>
        /// <param name="rdtNotificationUpdate">Passed by reference, a dataset to populate</param>
        /// <returns>True or false depending on the success of the selects.</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstNotificationUpdate.tblNotificationUpdateDataTable rdtNotificationUpdate)
        {
            //Calls the datalogic
            bool blnAns = true;
            // Every row for the given employee key is requested into the caller's table. An
            // employee with no notification updates is not treated as a failure by this method.
            clsDALNotificationUpdate objDALNotificationUpdate = new clsDALNotificationUpdate();

            try
            {
                // Whether the table is cleared before it is filled is decided by the data layer. A
                // caller that reuses one table across calls should not assume earlier rows are
                // gone.
                blnAns = objDALNotificationUpdate.SelectByFKEmployee(vintFK, ref rdtNotificationUpdate);
            }
            catch (System.Data.SqlClient.SqlException ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            catch (Exception ex)//On error pass the exception back to the caller
            {
                blnAns = false;
                throw ex;
            }
            return blnAns;
        }

        #endregion
    }
}
