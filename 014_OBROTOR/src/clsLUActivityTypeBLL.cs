/*
 * Business-layer wrapper for activity-type lookup rows, built over DORVAVO.clsDALLUActivityType,
 * which every method creates afresh, so the class holds no fields or state. Reads, deletes and the
 * key-fields query pass straight through to the DAL. InsertRow and UpdateRow call
 * clsLUActivityTypeValidate first and reach the DAL only when it returns true. SaveRow sends a
 * positive lngPKLUActivityType to the DAL update and any other key to the DAL insert, without
 * running the validator. Write methods come in pairs, one with no connection argument and one that
 * forwards a caller-owned SqlConnection and SqlTransaction, and in all of them exceptions are
 * rethrown rather than turned into a false result.
 */
namespace BRASAVEL
{
    /// <summary>
    /// Description :   Looks after all methods for LUActivityType business layer of the application (for tblLUActivityType of the database).
    /// Date        :   03 August 2017
    /// </summary>
    /// <returns>Nothing other than a class definition</returns>

    public class clsLUActivityType
    {
        /// <summary>
        /// Reads the single row keyed by vintPK into rdtLUActivityType through the DAL. The true or
        /// false result comes from SelectRow.
        /// </summary>
        public bool GetLUActivityTypeRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                blnRtn = DALObj.SelectRow(vintPK, ref rdtLUActivityType);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // The catch blocks rethrow the caught exception, so a database error ends the call
                // with that exception and the caller never receives blnRtn.
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Fills the passed table through SelectRows, which receives no key, so any restriction on
        /// which rows come back lives in the DAL.
        /// </summary>
        public bool GetLUActivityTypeRows(ref DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                blnRtn = DALObj.SelectRows(ref rdtLUActivityType);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Removes one row by vintPK through the DAL and returns the DAL's result.
        /// </summary>
        public bool DeleteLUActivityTypeRow(int vintPK)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                blnRtn = DALObj.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so what it removes is decided entirely inside the
        /// DAL.
        /// </summary>
        public bool DeleteLUActivityTypeRows()
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                blnRtn = DALObj.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Runs the insert only when ValidateLUActivityType returns true for the row; the message
        /// list is passed to the validator by reference. When validation fails, the method returns
        /// false, the DAL is not called, and the new-key variable keeps its incoming value.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();
            clsLUActivityTypeValidate clsValidate = new clsLUActivityTypeValidate();
            
            try
            {
                // The validation must come before the DAL call; swapping the order would write
                // rows the validator rejects.
                if (clsValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional insert: after the same validation, the caller's rcnn and rtrn go by
        /// reference to the DAL. This method does not commit, roll back or close them, so the
        /// caller must do so after a true, false or thrown result.
        /// </summary>
        public bool InsertRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();
            clsLUActivityTypeValidate clsValidate = new clsLUActivityTypeValidate();

            try
            {
                if (clsValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Runs the update only after ValidateLUActivityType passes; a rejected row returns false
        /// with no DAL call.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();
            clsLUActivityTypeValidate clsValidate = new clsLUActivityTypeValidate();

            try
            {
                if (clsValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrLUActivityType);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Works like the two-argument UpdateRow, except the DAL update receives the caller's
        /// connection and transaction.
        /// </summary>
        public bool UpdateRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();
            clsLUActivityTypeValidate clsValidate = new clsLUActivityTypeValidate();

            try
            {
                if (clsValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage))
                {
                    blnRtn = DALObj.UpdateRow(vdrLUActivityType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Routes by key: a lngPKLUActivityType of 7 updates the existing row, while 0 inserts a
        /// new one and hands rintPKRowJustInserted to the DAL. This overload calls the DAL
        /// directly, so the validator is skipped and rlsBLLMessage is neither read nor filled here.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                if (vdrLUActivityType.lngPKLUActivityType > 0)
                {
                    blnRtn = DALObj.UpdateRow(vdrLUActivityType);
                }
                else
                {
                    blnRtn = DALObj.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// Applies the same positive-key test, but on the caller's connection and transaction; no
        /// validation runs on either branch.
        /// </summary>
        public bool SaveRow(
            DORVAVO.Datasets.Standard.dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                if (vdrLUActivityType.lngPKLUActivityType > 0)
                {
                    blnRtn = DALObj.UpdateRow(vdrLUActivityType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = DALObj.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }


        /// <summary>
        /// Fills a different table type, vwLUActivityTypeKeyFieldsDataTable from the Extended
        /// dataset namespace, through the DAL's SelectRowsForKeyFields. The result therefore cannot
        /// be passed where a tblLUActivityTypeDataTable is expected.
        /// </summary>
        public bool GetLUActivityTypeRowsForKeyFields(ref DORVAVO.Datasets.Extended.dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable rdtLUActivityType)
        {
            bool blnRtn = true;
            DORVAVO.clsDALLUActivityType DALObj = new DORVAVO.clsDALLUActivityType();

            try
            {
                blnRtn = DALObj.SelectRowsForKeyFields(ref rdtLUActivityType);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRtn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }
    }
}
