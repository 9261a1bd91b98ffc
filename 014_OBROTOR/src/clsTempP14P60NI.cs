using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business wrapper over clsDALTempP14P60NI, with the same pattern as the competency class.
    /// Exceptions always propagate, and false comes only from validation or from the data layer's
    /// result.
    /// </summary>
    public class clsTempP14P60NI
    {
         #region PublicProcedures

        //HPQ SelectRow
        public bool GetTempP14P60NIRow(int vintPK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // The row matching vintPK is loaded into the caller's table by ref.
                blnSuccessful = objDALTempP14P60NI.SelectRow(vintPK, ref rdtTempP14P60NI);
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

        //HPQ SelectRows
        public bool GetTempP14P60NIRows(ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // All rows are loaded with no filter.
                blnSuccessful = objDALTempP14P60NI.SelectRows(ref rdtTempP14P60NI);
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
        public bool DeleteTempP14P60NIRow(int vintPK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Only the row with key vintPK is targeted.
                blnSuccessful = objDALTempP14P60NI.DeleteRow(vintPK);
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
        public bool DeleteTempP14P60NIRows()
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Every row in the table is targeted.
                blnSuccessful = objDALTempP14P60NI.DeleteRows();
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
        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            // Only InsertRow and UpdateRow run clsTempP14P60NIValidate. SaveRow writes without it.
            clsTempP14P60NIValidate objclsTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // When validation fails, its messages go into rlsBLLMessage and nothing is
                // written. The list must already exist.
                if (objclsTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set only when the insert runs.
                    blnSuccessful = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false without an exception.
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
        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objclsTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // The row is validated before joining the caller's transaction. Commit and
                // rollback stay with the caller.
                if (objclsTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objclsTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // The update runs only if the row passes validation.
                if (objclsTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI);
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
        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objclsTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // A validated update inside the caller's transaction, which the caller must
                // finish.
                if (objclsTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    blnSuccessful = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI, ref rcnn, ref rtrn);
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
        public bool SaveRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // A key greater than zero updates and anything else inserts. No validation runs,
                // and rlsBLLMessage is never used.
                if (vdrTempP14P60NI.lngPKTempP14P60NI > 0)
                {
                    blnSuccessful = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI);
                }
                else
                {
                    // The new key is returned by ref only on this insert branch.
                    blnSuccessful = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Local Variables
            bool blnSuccessful = true;
            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // The same key test is used, and both branches enlist in the caller's connection
                // and transaction.
                if (vdrTempP14P60NI.lngPKTempP14P60NI > 0)
                {
                    blnSuccessful = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        //HPQ SelectByFKEmployee - TempP14P60NI
        public bool GetRowsByFKEmployee(int vintFK,
            ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Rows are filtered by the employee foreign key.
                blnSuccessful = objDALTempP14P60NI.SelectByFKEmployee(vintFK, ref rdtTempP14P60NI);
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

        //HPQ SelectByFKCompany - TempP14P60NI
        public bool GetRowsByFKCompany(int vintFK,
            ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Rows are filtered by the company foreign key.
                blnSuccessful = objDALTempP14P60NI.SelectByFKCompany(vintFK, ref rdtTempP14P60NI);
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

        //HPQ SelectByFKUser - TempP14P60NI
        public bool GetRowsByFKUser(int vintFK,
            ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Rows are filtered by the user foreign key.
                blnSuccessful = objDALTempP14P60NI.SelectByFKUser(vintFK, ref rdtTempP14P60NI);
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

        //HPQ DeleteByFKEmployee
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Every row for the given employee is targeted in one call.
                blnSuccessful = objDALTempP14P60NI.DeleteByFKEmployee(vintFK);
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

        //HPQ DeleteByFKCompany
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            //Local Variables
            bool blnSuccessful = true;

            //Data processing using a data class
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Every row for the given company is targeted.
                blnSuccessful = objDALTempP14P60NI.DeleteByFKCompany(vintFK);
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
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                // Every row for the given user is targeted.
                blnSuccessful = objDALTempP14P60NI.DeleteByFKUser(vintFK);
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
