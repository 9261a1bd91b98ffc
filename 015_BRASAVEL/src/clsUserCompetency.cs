/*
 * Business-layer wrapper over DORVAVO.clsDALUserCompetency for user competency rows. Every method
 * creates its own DAL object and returns the DAL call's bool, with data passing in or out through
 * ref arguments; exceptions are rethrown to the caller, not turned into false. Reads and deletes,
 * whether by key, by user or by activity type, go straight through. InsertRow and UpdateRow first
 * run clsUserCompetencyValidate and call the DAL only when it returns true. SaveRow picks update
 * or insert by key, and the overloads that take rcnn and rtrn hand the caller's connection and
 * transaction to the DAL.
 */
#region Imports

using System;
using System.Collections.Generic;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

#endregion

namespace BRASAVEL
{
    public class clsUserCompetency
    {
        #region Functions

        /// <summary>
        /// Asks SelectRow for the row with key vintPK, delivered through rdtUserCompetency. The
        /// bool from SelectRow is returned as is.
        /// </summary>
        public bool GetUserCompetencyRow(int vintPK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.SelectRow(vintPK, ref rdtUserCompetency);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Like GetUserCompetencyRow but without a key: whatever SelectRows returns ends up in
        /// rdtUserCompetency.
        /// </summary>
        public bool GetUserCompetencyRows(ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.SelectRows(ref rdtUserCompetency);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes by key through DeleteRow, with no validation step and no message list. Failure
        /// shows only as false or as a rethrown exception.
        /// </summary>
        public bool DeleteUserCompetencyRow(int vintPK)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.DeleteRow(vintPK);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so which rows it removes is decided by the DAL, not
        /// here.
        /// </summary>
        public bool DeleteUserCompetencyRows()
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.DeleteRows();
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates first and inserts only on success. When validation fails, the DAL is never
        /// called, rintPKRowJustInserted keeps its incoming value and false is returned. The
        /// reasons are whatever the validator put in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();
            clsUserCompetencyValidate objUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                if (objUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed to the DAL by ref, which is how the new key
                    // can reach the caller.
                    blnResult = objUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional insert with the same validate-then-insert flow, but the DAL runs on the
        /// caller's rcnn and rtrn. This method neither commits nor rolls back, so after a failed
        /// validation the transaction is left as it was, for the caller to decide.
        /// </summary>
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();
            clsUserCompetencyValidate objUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                if (objUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnResult = objUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Validates and then updates. A row that fails validation is not sent to the DAL, and
        /// false is returned. Unlike InsertRow, no key comes back.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();
            clsUserCompetencyValidate objUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // Validation runs on every update, not only on inserts, so an edit can be refused
                // with messages just as a new row can.
                if (objUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnResult = objUserCompetency.UpdateRow(vdrUserCompetency);
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional update with the same validation gate, run on the caller's rcnn and rtrn.
        /// No commit or rollback happens here.
        /// </summary>
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();
            clsUserCompetencyValidate objUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                if (objUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnResult = objUserCompetency.UpdateRow(vdrUserCompetency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Updates when the key is above zero and inserts otherwise, through UpdateRow or
        /// InsertRow, so the row is validated and the reasons for a rejection go to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;


            try
            {
                // A key above zero means an existing row; 0 or a negative key goes to InsertRow.
                // For example, a new row with lngPKUserCompetency 0 is inserted and
                // rintPKRowJustInserted is passed on. The update branch never receives
                // rintPKRowJustInserted, so it comes back untouched.
                if(vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnResult = UpdateRow(vdrUserCompetency, ref rlsBLLMessage);
                }
                else
                {
                    blnResult = InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same rule: a key above zero means update,
        /// otherwise insert. Like the other SaveRow, it validates through InsertRow or UpdateRow.
        /// </summary>
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;


            try
            {
                // The same rcnn and rtrn are handed to whichever branch runs, and the key test is
                // the same as in the other SaveRow.
                if(vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnResult = UpdateRow(vdrUserCompetency, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Returns the rows whose user foreign key equals vintFK, through SelectByFKUser. vintFK is
        /// not checked here, so 0 or a negative key still goes to the DAL.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.SelectByFKUser(vintFK, ref rdtUserCompetency);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Same as GetRowsByFKUser, but filtered on activity type through SelectByFKActivityType.
        /// </summary>
        public bool GetRowsByFKActivityType(int vintFK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.SelectByFKActivityType(vintFK, ref rdtUserCompetency);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the rows for the user key vintFK through DeleteByFKUser. No overload takes rcnn
        /// and rtrn, and no message list is involved.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.DeleteByFKUser(vintFK);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }

        /// <summary>
        /// Activity-type counterpart of DeleteRowsByFKUser: no check on vintFK and no transaction
        /// overload.
        /// </summary>
        public bool DeleteRowsByFKActivityType(int vintFK)
        {
            bool blnResult = true;

            DORVAVO.clsDALUserCompetency objUserCompetency = new DORVAVO.clsDALUserCompetency();

            try
            {
                blnResult = objUserCompetency.DeleteByFKActivityType(vintFK);
            }
            catch (SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;
        }
        #endregion
    }
}
