using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business wrapper over clsDALUserCompetency. Each call builds a new data object, and every
    /// exception is rethrown to the caller, so a false return only ever means the data layer or the
    /// validator said no.
    /// </summary>
    public class clsUserCompetency
    {
        #region PublicProcedures

        //HPQ SelectRow
        public bool GetUserCompetencyRow(int vintPK, ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // The result is whatever the data layer reports, and the table passed by ref is
                // filled in place for the caller to read.
                blnSuccessful = objDALUserCompetency.SelectRow(vintPK, ref rdtUserCompetency);
            }
            catch (SqlException objExcep)
            {
                // Setting the flag here has no effect, because the throw below leaves the method
                // before the return.
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            // This is reached only when no exception was raised.
            return blnSuccessful;
        }

        //HPQ SelectRows
        public bool GetUserCompetencyRows(ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // All rows are loaded into the caller's table, with no filter applied.
                blnSuccessful = objDALUserCompetency.SelectRows(ref rdtUserCompetency);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //HPQ DeleteRow
        public bool DeleteUserCompetencyRow(int vintPK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Only the row whose key is vintPK is targeted. What happens for a key that does
                // not exist is decided by the data layer.
                blnSuccessful = objDALUserCompetency.DeleteRow(vintPK);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //HPQ DeleteRows
        public bool DeleteUserCompetencyRows()
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Every user competency row is targeted, with no filter and no confirmation step.
                blnSuccessful = objDALUserCompetency.DeleteRows();
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //Non-Transactional
        //HPQ InsertRow
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            // Insert and update check the row first, as SaveRow below does too.
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // A failed validation adds its messages to rlsBLLMessage and skips the data call
                // completely. The list must not be null, since it is passed through by ref.
                if (objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set only on this path. When validation fails, it
                    // keeps whatever value the caller passed in.
                    blnSuccessful = objDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without throwing, so callers must check
                    // both the return value and the message list.
                    blnSuccessful = false;
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //Transactional
        //HPQ InsertRow
        public bool InsertRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            // This is the same validate-then-write order as the non-transactional insert, except
            // the write joins the caller's connection and transaction.
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                if (objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    // Committing or rolling back rtrn is left to the caller. Nothing here ends the
                    // transaction, even when false is returned.
                    blnSuccessful = objDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //Non-Transactional
        //HPQ UpdateRow
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // The update runs only if validation passes, with the same message-list rules as
                // InsertRow.
                if (objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALUserCompetency.UpdateRow(vdrUserCompetency);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //Transactional
        //HPQ UpdateRow
        public bool UpdateRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // The update is enlisted in the caller's transaction. The caller owns rcnn and
                // rtrn and must commit or roll back.
                if (objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALUserCompetency.UpdateRow(vdrUserCompetency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }


        //Non-Transactional
        //HPQ SaveRow
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // A key greater than zero means update, and zero or a negative key means insert.
                // As in InsertRow and UpdateRow, validation runs first and adds its messages to
                // rlsBLLMessage.
                if (!objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnSuccessful = false;
                }
                else if (vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnSuccessful = objDALUserCompetency.UpdateRow(vdrUserCompetency);
                }
                else
                {
                    // The new key comes back through rintPKRowJustInserted only on the insert
                    // branch. On the update branch it is left unchanged.
                    blnSuccessful = objDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }
        //Transactional
        //HPQ SaveRow
        public bool SaveRow(dstUserCompetency.tblUserCompetencyRow vdrUserCompetency, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;
            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();
            clsUserCompetencyValidate objclsUserCompetencyValidate = new clsUserCompetencyValidate();

            try
            {
                // After validation, the key test decides insert or update, and the write joins
                // the caller's transaction. The caller must commit or roll back.
                if (!objclsUserCompetencyValidate.ValidateUserCompetency(vdrUserCompetency, ref rlsBLLMessage))
                {
                    blnSuccessful = false;
                }
                else if (vdrUserCompetency.lngPKUserCompetency > 0)
                {
                    blnSuccessful = objDALUserCompetency.UpdateRow(vdrUserCompetency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objDALUserCompetency.InsertRow(vdrUserCompetency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }
        //Non-Transactional
        //HPQ SelectByFKUser - UserCompetency
        public bool GetRowsByFKUser(int vintFK,
            ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Rows are filtered by the user foreign key. An empty result is handled by the
                // data layer, not here.
                blnSuccessful = objDALUserCompetency.SelectByFKUser(vintFK, ref rdtUserCompetency);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //HPQ SelectByFKActivityType - UserCompetency
        public bool GetRowsByFKActivityType(int vintFK,
            ref dstUserCompetency.tblUserCompetencyDataTable rdtUserCompetency)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Rows are filtered by the activity type foreign key into the caller's table.
                blnSuccessful = objDALUserCompetency.SelectByFKActivityType(vintFK, ref rdtUserCompetency);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //HPQ DeleteByFKUser
        public bool DeleteRowsByFKUser(int vintFK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Every competency row for this user is targeted in one non-transactional call.
                blnSuccessful = objDALUserCompetency.DeleteByFKUser(vintFK);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }

        //HPQ DeleteByFKActivityType
        public bool DeleteRowsByFKActivityType(int vintFK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALUserCompetency objDALUserCompetency = new clsDALUserCompetency();

            try
            {
                // Every competency row for this activity type is targeted.
                blnSuccessful = objDALUserCompetency.DeleteByFKActivityType(vintFK);
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }
        #endregion
    }
}
