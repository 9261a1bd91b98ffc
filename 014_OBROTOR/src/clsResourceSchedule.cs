/*
 * Wraps DORVAVO.clsDALResourceSchedule for resource schedule rows. Each call gets a fresh DAL
 * object whose Boolean result is passed straight back, and any exception is rethrown. The insert
 * and update methods run clsResourceScheduleValidate first and return false without a database
 * call if it rejects the row. SaveRow skips that check and chooses update or insert from
 * lngPKResourceSchedule. The overloads with ref SqlConnection and SqlTransaction only forward
 * them, so the caller opens, commits and rolls back.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using GalneRen;

namespace BRASAVEL
{
    /// <summary>
    /// No state is kept on the instance. Each method creates the DAL and validator it needs, so one
    /// instance can be reused for any number of calls.
    /// </summary>
    public class clsResourceSchedule
    {
        // select row
        public Boolean GetResourceScheduleRow(int vintPK, ref DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            Boolean pblnStatus = true;
            // The DAL fills rdtResourceSchedule through the ref parameter. This method adds
            // nothing to the table itself.
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // An absent key is not treated specially here. Whether a missing row yields false
                // or an empty table is up to the DAL.
                pblnStatus = dalResourceSchedule.SelectRow(vintPK, ref rdtResourceSchedule);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                // Rethrowing means a database error reaches the caller as an exception. The
                // assignment above is never returned.
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // select rows
        public Boolean GetResourceScheduleRows(ref DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // Returns every row the DAL selects, with no filter. Use GetRowsByFKUser to limit
                // the rows to one user key.
                pblnStatus = dalResourceSchedule.SelectRows(ref rdtResourceSchedule);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete row
        public Boolean DeleteResourceScheduleRow(int vintPK)
        {
            Boolean pblnStatus = true;
            // Removes the row with key vintPK directly. No validation runs and no message list is
            // involved.
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // delete
                pblnStatus = dalResourceSchedule.DeleteRow(vintPK);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete rows
        public Boolean DeleteResourceScheduleRows()
        {
            // DeleteRows passes no argument to the DAL and has no transaction overload, so it runs
            // on its own, apart from any open transaction.
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // delete
                pblnStatus = dalResourceSchedule.DeleteRows();
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // insert row
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;
            // Created per call. The ref message list is handed to it so its messages survive even
            // when the insert is refused.
            clsResourceScheduleValidate bllResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // validate row
                drResourceSchedule = vdrResourceSchedule;
                // The DAL insert only runs when validation passes. Otherwise rintPKRowJustInserted
                // is left untouched.
                if (bllResourceScheduleValidate.ValidateResourceSchedule(drResourceSchedule, ref rlsBLLMessage))
                {
                    // Same row object as the argument, so the DAL writes exactly what was
                    // validated.
                    drResourceSchedule = vdrResourceSchedule;
                    // The new key, if the DAL supplies one, comes back through
                    // rintPKRowJustInserted by ref.
                    pblnStatus = dalResourceSchedule.InsertRow(drResourceSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // insert row with connection and trans
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;
            clsResourceScheduleValidate bllResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // validate row
                drResourceSchedule = vdrResourceSchedule;
                if (bllResourceScheduleValidate.ValidateResourceSchedule(drResourceSchedule, ref rlsBLLMessage))
                {
                    drResourceSchedule = vdrResourceSchedule;
                    // rcnn and rtrn go to the DAL by ref, so the insert joins the caller's
                    // transaction. Committing or rolling back is left to the caller.
                    pblnStatus = dalResourceSchedule.InsertRow(drResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A refused row returns false before any command uses the transaction.
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // update row
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;
            clsResourceScheduleValidate bllResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // validate row
                drResourceSchedule = vdrResourceSchedule;
                // Validation is shared with the insert paths, so one change to
                // clsResourceScheduleValidate affects all four validated writes.
                if (bllResourceScheduleValidate.ValidateResourceSchedule(drResourceSchedule, ref rlsBLLMessage))
                {
                    drResourceSchedule = vdrResourceSchedule;
                    // The DAL gets only the row, so the row's own contents identify which record
                    // is changed.
                    pblnStatus = dalResourceSchedule.UpdateRow(drResourceSchedule);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // update row with connection and trans
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;
            clsResourceScheduleValidate bllResourceScheduleValidate = new clsResourceScheduleValidate();

            try
            {
                // validate row
                drResourceSchedule = vdrResourceSchedule;
                if (bllResourceScheduleValidate.ValidateResourceSchedule(drResourceSchedule, ref rlsBLLMessage))
                {
                    drResourceSchedule = vdrResourceSchedule;
                    // Same as the plain update, except the command runs on the caller's connection
                    // inside the caller's transaction.
                    pblnStatus = dalResourceSchedule.UpdateRow(drResourceSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // save row
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;

            try
            {
                // The row key decides the path: a key of 7 goes to UpdateRow, and 0 or -3 goes to
                // InsertRow. This SaveRow calls the DAL without the validator, so no messages are
                // added.
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
                {
                    // update
                    drResourceSchedule = vdrResourceSchedule;
                    pblnStatus = dalResourceSchedule.UpdateRow(drResourceSchedule);
                }
                else
                {
                    // insert
                    drResourceSchedule = vdrResourceSchedule;
                    // Only this branch passes rintPKRowJustInserted on. After an update it still
                    // holds the value the caller gave.
                    pblnStatus = dalResourceSchedule.InsertRow(drResourceSchedule, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // save row with connection and trans
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow vdrResourceSchedule, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();
            DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleRow drResourceSchedule;

            try
            {
                // The key test matches the plain SaveRow. Whichever branch runs uses the caller's
                // connection and transaction, so the save commits or rolls back with the caller's
                // other writes.
                if (vdrResourceSchedule.lngPKResourceSchedule > 0)
                {
                    // update
                    drResourceSchedule = vdrResourceSchedule;
                    pblnStatus = dalResourceSchedule.UpdateRow(drResourceSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    // insert
                    drResourceSchedule = vdrResourceSchedule;
                    pblnStatus = dalResourceSchedule.InsertRow(drResourceSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // select row
        // by fkuser
        public Boolean GetRowsByFKUser(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstResourceSchedule.tblResourceScheduleDataTable rdtResourceSchedule)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // The user key is passed unchecked. For example, 0 reaches SelectByFKUser as 0,
                // and the rows the DAL returns fill the caller's table.
                pblnStatus = dalResourceSchedule.SelectByFKUser(vintFK, ref rdtResourceSchedule);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete rows
        // by fkuser
        public Boolean DeleteRowsByFKUser(Int32 vintFK)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALResourceSchedule dalResourceSchedule = new DORVAVO.clsDALResourceSchedule();

            try
            {
                // Deletes the rows the DAL ties to the given user key, with no validation and no
                // transaction overload.
                pblnStatus = dalResourceSchedule.DeleteByFKUser(vintFK);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

    }
}
