/*
 * Business layer for pension export field rows, in the same shape as clsPayAEO: each method wraps
 * one clsDALPensionExportField call, and the InsertRow and UpdateRow overloads run
 * clsPensionExportFieldValidate first. SaveRow differs: it chooses insert or update from
 * lngPKPensionExportField and calls the data layer directly, so no validation runs on that path
 * and the message list is left untouched. Overloads taking a SqlConnection and SqlTransaction pass
 * the caller's ones through without committing or rolling back.
 */
namespace OBROTOR
{
    using QUAVOLIX;
    using QUAVOLIX.Datasets.Standard;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPensionExportField
    {
        /// <summary>
        /// Whether a missing key gives false or an empty table is decided by SelectRow in the data
        /// layer.
        /// </summary>
        public bool GetPensionExportFieldRow(int vintPK, ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                blnSuccess = field.SelectRow(vintPK, ref rdtPensionExportField);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                // Rethrowing with "throw ex" restarts the stack trace here. The flag set
                // just before it is never returned.
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads through SelectRows, which takes no key.
        /// </summary>
        public bool GetPensionExportFieldRows(ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                blnSuccess = field.SelectRows(ref rdtPensionExportField);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes by primary key with no validation in front.
        /// </summary>
        public bool DeletePensionExportFieldRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                blnSuccess = field.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// DeleteRows takes no key or filter.
        /// </summary>
        public bool DeletePensionExportFieldRows()
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                blnSuccess = field.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validation gates the insert. If ValidatePensionExportField returns false, the data layer
        /// is never called, false is returned and rintPKRowJustInserted keeps its incoming value.
        /// </summary>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            clsPensionExportFieldValidate validate = new clsPensionExportFieldValidate();
            try
            {
                if (validate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnSuccess = field.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Runs the insert on the caller's connection and transaction. Ending the transaction stays
        /// with the caller whether this returns true, returns false or throws.
        /// </summary>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            clsPensionExportFieldValidate validate = new clsPensionExportFieldValidate();
            try
            {
                if (validate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnSuccess = field.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Updates by the key already on the row, after the same validation that InsertRow uses.
        /// </summary>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            clsPensionExportFieldValidate validate = new clsPensionExportFieldValidate();
            try
            {
                if (validate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnSuccess = field.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional update; when validation fails, nothing is sent on the transaction.
        /// </summary>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            clsPensionExportFieldValidate validate = new clsPensionExportFieldValidate();
            try
            {
                if (validate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    blnSuccess = field.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// A positive key updates, and anything else inserts. For example, key 0 goes to InsertRow
        /// and rintPKRowJustInserted receives the new key, while key 12 goes to UpdateRow and the
        /// ref int is unchanged. Unlike InsertRow and UpdateRow, this calls
        /// clsDALPensionExportField directly, so rows saved here skip ValidatePensionExportField
        /// and rlsBLLMessage receives nothing.
        /// </summary>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    blnSuccess = field.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    blnSuccess = field.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of the same choice: both branches use the caller's connection and
        /// transaction, and neither one validates.
        /// </summary>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPensionExportField field = new clsDALPensionExportField();
            try
            {
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    blnSuccess = field.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = field.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
