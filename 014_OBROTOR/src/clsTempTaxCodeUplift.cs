/*
 * Business-layer wrapper for temporary tax code uplift rows: each method creates a new
 * clsDALTempTaxCodeUplift, forwards its arguments and returns that object's boolean. Reads and
 * deletes go straight through by primary key, by company foreign key, or with no key. InsertRow
 * and UpdateRow first call clsTempTaxCodeUpliftValidate.ValidateTempTaxCodeUplift and write only
 * when it returns true. SaveRow picks insert or update from lngPKTempTaxCodeUplift without
 * validating. Overloads with a SqlConnection and SqlTransaction make the write part of the
 * caller's transaction.
 */
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using Standard = DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempTaxCodeUplift
    {
        /// <summary>
        /// Fills rdtTempTaxCodeUplift with the row whose key is vintPK; the table is passed by ref
        /// and filled by the DAL.
        /// </summary>
        public bool GetTempTaxCodeUpliftRow(int vintPK, ref Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.SelectRow(vintPK, ref rdtTempTaxCodeUplift);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // Both catch branches rethrow, so a SQL error from the DAL reaches the caller as
                // an exception, not as a false return.
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// No company filter is applied here; GetRowsByFKCompany restricts the rows to one company.
        /// </summary>
        public bool GetTempTaxCodeUpliftRows(ref Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.SelectRows(ref rdtTempTaxCodeUplift);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Deletes one row by key; no transaction is passed, so the delete does not join a caller's
        /// transaction.
        /// </summary>
        public bool DeleteTempTaxCodeUpliftRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// DeleteRows takes no argument, so unlike DeleteRowsByFKCompany it is not limited to one
        /// company.
        /// </summary>
        public bool DeleteTempTaxCodeUpliftRows()
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// The validator runs first. When it returns false nothing is inserted,
        /// rintPKRowJustInserted is not passed to the DAL, and the reasons stay in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate blsTempTaxCodeUpliftValidation = new clsTempTaxCodeUpliftValidate();
            try
            {
                if (blsTempTaxCodeUpliftValidation.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage))
                {
                    blnRtn = dalTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same check, then the DAL inserts using rcnn and rtrn. The row becomes permanent only
        /// when the caller commits, and after a false return the caller decides whether to roll
        /// back.
        /// </summary>
        public bool InsertRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate blsTempTaxCodeUpliftValidation = new clsTempTaxCodeUpliftValidate();
            try
            {
                if (blsTempTaxCodeUpliftValidation.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage))
                {
                    blnRtn = dalTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Validates, then updates the stored row that matches the row's key; returns false without
        /// writing when validation fails.
        /// </summary>
        public bool UpdateRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate blsTempTaxCodeUpliftValidation = new clsTempTaxCodeUpliftValidate();
            try
            {
                if (blsTempTaxCodeUpliftValidation.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage))
                {
                    blnRtn = dalTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional UpdateRow: rcnn and rtrn come from the caller, who commits or rolls back
        /// after this returns.
        /// </summary>
        public bool UpdateRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate blsTempTaxCodeUpliftValidation = new clsTempTaxCodeUpliftValidate();
            try
            {
                if (blsTempTaxCodeUpliftValidation.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage))
                {
                    blnRtn = dalTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// The key decides the path: lngPKTempTaxCodeUplift 12 means update, and 0 means insert,
        /// with rintPKRowJustInserted passed by ref to the DAL insert. No validator is called here,
        /// so nothing is added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                if (vdrTempTaxCodeUplift.lngPKTempTaxCodeUplift > 0)
                {
                    blnRtn = dalTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift);
                }
                else
                {
                    blnRtn = dalTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same key test, with rcnn and rtrn forwarded to the chosen DAL call so the write joins
        /// the caller's transaction.
        /// </summary>
        public bool SaveRow(Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                if (vdrTempTaxCodeUplift.lngPKTempTaxCodeUplift > 0)
                {
                    blnRtn = dalTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = dalTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Fills rdtTempTaxCodeUplift with the rows for company vintFK, using the DAL's company
        /// foreign-key query.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref Standard.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.SelectByFKCompany(vintFK, ref rdtTempTaxCodeUplift);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (System.Exception exc)
            {
                blnRtn = false;
                throw exc;
            }
            return blnRtn;
        }

        /// <summary>
        /// Removes the rows for company vintFK in one DAL call, with no validation and no
        /// transaction argument, so the delete is not tied to a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRtn = true;
            clsDALTempTaxCodeUplift dalTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnRtn = dalTempTaxCodeUplift.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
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
