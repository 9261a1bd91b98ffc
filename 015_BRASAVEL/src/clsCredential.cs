/*
 * Wraps DORVAVO.clsDALCredential calls for rows of the typed tblCredential table. Every method
 * creates a fresh DAL object, forwards the call and returns the DAL's bool, so no state is kept
 * between calls. Writes go through clsCredentialValidate.ValidateCredential and reach the DAL only
 * when it returns true. SaveRow validates once itself and then calls the DAL's update or insert
 * directly. Transactional overloads hand the caller's connection and transaction through
 * unchanged, and exceptions are rethrown to the caller.
 */
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsCredential
    {
        /// <summary>
        /// Reads the credential with key vintPK into the caller's table, which is passed by
        /// reference so the DAL may fill or replace it.
        /// </summary>
        public bool GetCredentialRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable rdtCredential)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                blnRtn = dalCredential.SelectRow(vintPK, ref rdtCredential);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                // The exception is rethrown, so callers see SQL failures as exceptions; false
                // comes only from the DAL's own result or from failed validation.
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Leaves the selection entirely to clsDALCredential.SelectRows and returns its bool
        /// unchanged.
        /// </summary>
        public bool GetCredentialRows(ref DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable rdtCredential)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                blnRtn = dalCredential.SelectRows(ref rdtCredential);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Deletes by primary key without any check in this layer; the DAL's bool is returned as
        /// is.
        /// </summary>
        public bool DeleteCredentialRow(int vintPK)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                blnRtn = dalCredential.DeleteRow(vintPK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Calls clsDALCredential.DeleteRows with no filter and no validation step before it.
        /// </summary>
        public bool DeleteCredentialRows()
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                blnRtn = dalCredential.DeleteRows();

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Inserts only after ValidateCredential accepts the row. On rejection, false is returned,
        /// the DAL is not touched and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            clsCredentialValidate clsCredentialValidate = new clsCredentialValidate();

            try
            {

                // The message list is passed by reference, so whatever the validator adds stays
                // with the caller.
                if (clsCredentialValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {

                    blnRtn = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional insert. The caller's rcnn and rtrn reach the DAL as passed, and this
        /// method does not commit or roll back.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            clsCredentialValidate clsCredentialValidate = new clsCredentialValidate();

            try
            {

                if (clsCredentialValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {

                    blnRtn = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Updates the credential that the row's own key identifies, after validation; a rejected
        /// row returns false without a DAL call.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            clsCredentialValidate clsCredentialValidate = new clsCredentialValidate();

            try
            {

                if (clsCredentialValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {

                    blnRtn = dalCredential.UpdateRow(vdrCredential);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional update with the same validation gate, writing through the caller's
        /// connection and transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            clsCredentialValidate clsCredentialValidate = new clsCredentialValidate();

            try
            {

                if (clsCredentialValidate.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {

                    blnRtn = dalCredential.UpdateRow(vdrCredential, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Chooses the operation from the primary key. A key above zero is treated as an existing
        /// row to update; zero or a negative key is inserted. ValidateCredential runs first, and an
        /// invalid row returns false with the reasons added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                // This SaveRow runs validation once here and then calls the DAL directly, instead
                // of going through UpdateRow or InsertRow.
                if (!new clsCredentialValidate().ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    // The early return skips both DAL calls, and rintPKRowJustInserted is left
                    // unchanged.
                    return false;
                }

                // For example, lngPKCredential 7 updates, while 0 or -3 inserts.
                if (vdrCredential.lngPKCredential > 0)
                {

                    blnRtn = dalCredential.UpdateRow(vdrCredential);

                }
                else
                {

                    // On the insert branch, the DAL can write the new key into
                    // rintPKRowJustInserted through the ref parameter.
                    blnRtn = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional form of SaveRow, with the same validation and the same key rule. Both
        /// branches share the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            DORVAVO.clsDALCredential dalCredential = new DORVAVO.clsDALCredential();

            try
            {

                // Validation happens before rcnn and rtrn are used, so a rejected row issues no
                // command on the caller's transaction.
                if (!new clsCredentialValidate().ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    return false;
                }

                if (vdrCredential.lngPKCredential > 0)
                {

                    blnRtn = dalCredential.UpdateRow(vdrCredential, ref rcnn, ref rtrn);

                }
                else
                {

                    // Both branches pass the same rcnn and rtrn, and the outcome of the
                    // transaction stays with the caller.
                    blnRtn = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

    }

}
