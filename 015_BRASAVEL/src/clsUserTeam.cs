/*
 * Business layer for the user-team link table, whose rows carry lngFKUser and lngFKTeam. Each
 * method makes a fresh clsDALUserTeam, forwards its arguments and returns the DAL's bool,
 * rethrowing any exception instead of turning it into false. Inserts and updates go through
 * clsUserTeamValidate first and reach the DAL only when it accepts the row, with messages
 * collected in the caller's list. SaveRow picks update or insert from lngPKUserTeam, and the
 * overloads taking a SqlConnection and SqlTransaction run writes inside a transaction the caller
 * owns. The class holds no fields, so its methods can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    #region clsUserTeam

    /// <summary>
    /// Description of clsUserTeam.
    /// </summary>
    public class clsUserTeam
    {
        #region Methods

        #region SetRowDefaults

        /// <summary>
        /// This method sets a row of the dataset default values.
        /// </summary>
        /// <param name="rdrUserTeam">
        /// The row being set up to default values.
        /// </param>
        /// <returns>
        /// true if the row is set to default values; otherwise true.
        /// </returns>
        public bool SetRowDefaults(ref dstUserTeam.tblUserTeamRow rdrUserTeam)
        {
            // True unless an exception is thrown, and any exception is rethrown rather than
            // reported as false.
            bool vblnResult = true;
            try
            {
                // Both foreign keys are zeroed. lngPKUserTeam is untouched, so a defaulted row
                // keeps whatever key it had when it is later passed to SaveRow.
                rdrUserTeam.lngFKUser = 0;
                rdrUserTeam.lngFKTeam = 0;
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SELECT

        /// <summary>
        /// Loads the link row with key vintPK into the caller's table through the DAL's SelectRow;
        /// the table is passed by ref.
        /// </summary>
        public bool GetUserTeamRow(int vintPK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool vblnResult = true;
            // A new DAL instance is made on each call; nothing is shared between calls.
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.SelectRow(vintPK, ref rdtUserTeam);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Loads rows with no filter through SelectRows into rdtUserTeam.
        /// </summary>
        public bool GetUserTeamRows(ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.SelectRows(ref rdtUserTeam);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }

            return vblnResult;
        }

        #endregion
        #region DELETE

        /// <summary>
        /// Deletes one link row by its own key; no validation runs first.
        /// </summary>
        public bool DeleteUserTeamRow(int vintPK)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Delegates to DeleteRows with no filter, so how much is deleted is decided by the DAL.
        /// </summary>
        public bool DeleteUserTeamRows()
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region INSERT

        /// <summary>
        /// Validation runs first. On failure this returns false with the reasons in rlsBLLMessage
        /// and rintPKRowJustInserted unchanged; otherwise the DAL inserts and reports the new key.
        /// </summary>
        public bool InsertRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjDALUserTeam = new clsDALUserTeam();
            clsUserTeamValidate vobjValidate = new clsUserTeamValidate();
            try
            {
                // The list is passed by ref, so messages the validator adds are visible to the
                // caller whatever the outcome.
                if (vobjValidate.ValidateUserTeam(vdrUserTeam, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALUserTeam.InsertRow(vdrUserTeam, ref rintPKRowJustInserted);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Transactional insert: rcnn and rtrn are handed to the DAL by ref, and committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjDALUserTeam = new clsDALUserTeam();
            clsUserTeamValidate vobjValidate = new clsUserTeamValidate();
            try
            {
                if (vobjValidate.ValidateUserTeam(vdrUserTeam, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALUserTeam.InsertRow(vdrUserTeam,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region UPDATE

        /// <summary>
        /// Validates, then updates through the DAL's own connection; a row that fails validation is
        /// never written.
        /// </summary>
        public bool UpdateRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjDALUserTeam = new clsDALUserTeam();
            clsUserTeamValidate vobjValidate = new clsUserTeamValidate();
            try
            {
                if (vobjValidate.ValidateUserTeam(vdrUserTeam, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALUserTeam.UpdateRow(vdrUserTeam);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// The same gate as UpdateRow, with the write joined to the caller's connection and
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
            ref List<clsBLLMessage> rlsBLLMessage,ref SqlConnection rcnn,ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjDALUserTeam = new clsDALUserTeam();
            clsUserTeamValidate vobjValidate = new clsUserTeamValidate();
            try
            {
                if (vobjValidate.ValidateUserTeam(vdrUserTeam, ref rlsBLLMessage))
                {
                    vblnResult = vobjDALUserTeam.UpdateRow(vdrUserTeam,ref rcnn,ref rtrn);
                }
                else
                {
                    vblnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SAVE

        /// <summary>
        /// Returns whichever result the chosen update or insert gives, and exceptions from either
        /// are rethrown.
        /// </summary>
        public bool SaveRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnResult = true;
            try
            {
                // A key of 7 goes to UpdateRow, while 0 or below goes to InsertRow, which is the
                // only branch where rintPKRowJustInserted is passed on.
                if (vdrUserTeam.lngPKUserTeam > 0)
                {
                    vblnResult = this.UpdateRow(vdrUserTeam, ref rlsBLLMessage);
                }
                else
                {
                    vblnResult = this.InsertRow(vdrUserTeam, ref
                        rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Transactional form of SaveRow; both branches use the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstUserTeam.tblUserTeamRow vdrUserTeam,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool vblnResult = true;
            try
            {
                if (vdrUserTeam.lngPKUserTeam > 0)
                {
                    vblnResult = this.UpdateRow(vdrUserTeam, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnResult = this.InsertRow(vdrUserTeam, ref
                        rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region SELECT_BY_FK

        /// <summary>
        /// Loads link rows for one user key via the DAL's SelectByFKUser into the caller's table.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.SelectByFKUser(vintFK, ref rdtUserTeam);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Same as GetRowsByFKUser, keyed on the team instead.
        /// </summary>
        public bool GetRowsByFKTeam(int vintFK, ref dstUserTeam.tblUserTeamDataTable rdtUserTeam)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.SelectByFKTeam(vintFK, ref rdtUserTeam);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion
        #region DELETE_BY_FK

        /// <summary>
        /// Asks the DAL to remove link rows by user key; no validation runs on deletes.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        /// <summary>
        /// Team-key counterpart of DeleteRowsByFKUser.
        /// </summary>
        public bool DeleteRowsByFKTeam(int vintFK)
        {
            bool vblnResult = true;
            clsDALUserTeam vobjUserTeam = new clsDALUserTeam();
            try
            {
                vblnResult = vobjUserTeam.DeleteByFKTeam(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                vblnResult = false;
                throw e;
            }
            catch (Exception e)
            {
                vblnResult = false;
                throw e;
            }
            return vblnResult;
        }

        #endregion

        #endregion
    }

    #endregion
}
