/*
 * Wraps the data layer for Notifications rows. Each public method creates its own
 * clsDALNotifications, and each write method also creates a clsNotificationsValidate. It forwards
 * its arguments to the matching data-layer call and returns that call's bool. Inserts and updates
 * validate first and reach the database only when validation returns true, with any messages
 * collected in the caller's rlsBLLMessage list. SaveRow chooses between those update and insert
 * paths. Each write has a plain form and a form that carries the caller's SqlConnection and
 * SqlTransaction down to the data layer. No state is kept between calls, and exceptions are
 * rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// The class holds no fields. Every method builds the objects it needs, so calls on one
    /// instance cannot affect each other.
    /// </summary>
    public class clsNotifications
    {
        /// <summary>
        /// Fills the caller's table with the row keyed by vintPK through SelectRow. The table is
        /// passed by ref, so the data layer may fill it or assign a new one. The returned bool is
        /// whatever SelectRow reports.
        /// </summary>
        public bool GetNotificationsRow(int vintPK, ref dstNotifications.tblNotificationsDataTable rdtNotifications)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.SelectRow(vintPK, ref rdtNotifications);
            }
            catch (SqlException sex)
            {
                // A failure here reaches the caller as the rethrown exception, not as a false
                // return.
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Loads rows through SelectRows into the caller's table with no key or filter, so the data
        /// layer alone decides what comes back.
        /// </summary>
        public bool GetNotificationsRows(ref dstNotifications.tblNotificationsDataTable rdtNotifications)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.SelectRows(ref rdtNotifications);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Removes the row keyed by vintPK. There is no validation or dependency check at this
        /// level, and the result is the data layer's bool.
        /// </summary>
        public bool DeleteNotificationsRow(int vintPK)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Calls DeleteRows with no key or filter. How much it removes is decided entirely by that
        /// data-layer method, and no validation or confirmation step runs first.
        /// </summary>
        public bool DeleteNotificationsRows()
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Validates, then inserts outside any caller transaction. If validation fails, the method
        /// returns false without touching the database. In that case rintPKRowJustInserted keeps
        /// its incoming value, and rlsBLLMessage holds whatever the validator added.
        /// </summary>
        public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            clsNotificationsValidate objNotificationsValidate = new clsNotificationsValidate();
            try
            {
                if (objNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by ref so the data layer can hand back
                    // the key of the new row.
                    blnFunctionReturn = objNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Runs the same validate-then-insert steps, but the insert uses the caller's connection
        /// and transaction. Nothing here commits, rolls back or closes them. The caller must finish
        /// the transaction whether this method returns true, returns false or throws.
        /// </summary>
        public bool InsertRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            clsNotificationsValidate objNotificationsValidate = new clsNotificationsValidate();
            try
            {
                if (objNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objNotifications.InsertRow(vdrNotifications, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Validates the row and writes it only when validation passes. Otherwise it returns false,
        /// the stored row is unchanged, and the reasons are in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            clsNotificationsValidate objNotificationsValidate = new clsNotificationsValidate();
            try
            {
                if (objNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objNotifications.UpdateRow(vdrNotifications);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Transactional form of the update. Validation still runs before any database work. When
        /// validation fails, no command is issued on rcnn or rtrn, but the caller's transaction
        /// stays open for the caller to finish.
        /// </summary>
        public bool UpdateRow(dstNotifications.tblNotificationsRow vdrNotifications, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            clsNotificationsValidate objNotificationsValidate = new clsNotificationsValidate();
            try
            {
                if (objNotificationsValidate.ValidateNotifications(vdrNotifications, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objNotifications.UpdateRow(vdrNotifications, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// A key above zero means update, and zero or below means insert. Both paths go through
        /// UpdateRow or InsertRow, which validate first and add any messages to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            try
            {
                // On the update path rintPKRowJustInserted is never written. A caller that passed
                // 0 and saved an existing row with key 7 still reads 0 afterwards.
                if (vdrNotifications.lngPKNotifications > 0)
                {
                    blnFunctionReturn = UpdateRow(vdrNotifications, ref rlsBLLMessage);
                }
                else
                {
                    blnFunctionReturn = InsertRow(vdrNotifications, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Transactional SaveRow with the same key rule and the same validation.
        /// </summary>
        public bool SaveRow(dstNotifications.tblNotificationsRow vdrNotifications, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn = true;
            try
            {
                // The connection and transaction go to whichever path runs, so both an update and
                // an insert join the caller's transaction. This method does not commit either one.
                if (vdrNotifications.lngPKNotifications > 0)
                {
                    blnFunctionReturn = UpdateRow(vdrNotifications, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = InsertRow(vdrNotifications, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Fetches rows whose company foreign key equals vintFK through SelectByFKCompany into the
        /// caller's table, with no validation of vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstNotifications.tblNotificationsDataTable rdtNotifications)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.SelectByFKCompany(vintFK, ref rdtNotifications);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Asks the data layer to delete the rows linked to company vintFK in one call. The rows
        /// are not loaded or validated first.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnFunctionReturn = true;
            clsDALNotifications objNotifications = new clsDALNotifications();
            try
            {
                blnFunctionReturn = objNotifications.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
    }
}
