/*
 * Business-layer wrapper for section rows: each method creates a fresh clsDALSection, forwards its
 * arguments and returns the DAL's boolean. Reads fill a caller-supplied table by ref. InsertRow
 * and UpdateRow first run clsSectionValidate.ValidateSection, which can add clsBLLMessage entries,
 * and touch the database only when it passes. SaveRow picks update or insert from the row's
 * lngPKSection and calls the DAL directly, without that validation. Overloads taking a
 * SqlConnection and SqlTransaction hand them to the DAL so the write runs in the caller's
 * transaction, leaving commit and rollback to the caller.
 */
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using Standard = DORVAVO.Datasets.Standard;
using Extended = DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    public class clsSection
    {
        /// <summary>
        /// Fills rdtSection with the key-field view rows from the DAL; no filter is applied here.
        /// </summary>
        public bool GetSectionRowsForKeyFields(ref Extended.dstxSectionKeyFields.vwSectionKeyFieldsDataTable rdtSection)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.SelectRowsForKeyFields(ref rdtSection);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // Both catch branches rethrow, so a DAL failure reaches the caller as an
                // exception, not as a false return.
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
        /// Asks the DAL for the first company in section intPKSection when ordered by company name,
        /// written into rdrCompany; the result flag is the DAL's own.
        /// </summary>
        public bool GetFirstCompanyInSectionByCompanyName(int intPKSection, ref Standard.dstCompany.tblCompanyRow rdrCompany)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.SelectFirstCompanyInSectionOrderByCompanyName(intPKSection, ref rdrCompany);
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
        /// Fills rdtSection with the section whose key is vintPK.
        /// </summary>
        public bool GetSectionRow(int vintPK, ref Standard.dstSection.tblSectionDataTable rdtSection)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.SelectRow(vintPK, ref rdtSection);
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
        /// Fills rdtSection with the section rows the DAL's SelectRows returns, with no key or
        /// filter.
        /// </summary>
        public bool GetSectionRows(ref Standard.dstSection.tblSectionDataTable rdtSection)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.SelectRows(ref rdtSection);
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
        /// Deletes by key through the DAL. No connection or transaction is passed, so this delete
        /// does not join a caller's transaction.
        /// </summary>
        public bool DeleteSectionRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.DeleteRow(vintPK);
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
        /// Calls the DAL's DeleteRows, which takes no key or filter argument.
        /// </summary>
        public bool DeleteSectionRows()
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                blnRtn = dalSection.DeleteRows();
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
        /// Validation runs first. On failure the DAL is never called, false is returned and the
        /// reasons are left in rlsBLLMessage. rintPKRowJustInserted is passed to the DAL insert
        /// only on the success path.
        /// </summary>
        public bool InsertRow(Standard.dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            clsSectionValidate blsSectionValidation = new clsSectionValidate();
            try
            {
                if (blsSectionValidation.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRtn = dalSection.InsertRow(vdrSection, ref rintPKRowJustInserted);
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
        /// Same validate-then-insert flow, but the DAL insert uses rcnn and rtrn. The row becomes
        /// permanent only when the caller commits rtrn, and after a false return the caller decides
        /// whether to roll back.
        /// </summary>
        public bool InsertRow(Standard.dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            clsSectionValidate blsSectionValidation = new clsSectionValidate();
            try
            {
                if (blsSectionValidation.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRtn = dalSection.InsertRow(vdrSection, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates the stored section that matches the row; returns false without
        /// writing when validation fails.
        /// </summary>
        public bool UpdateRow(Standard.dstSection.tblSectionRow vdrSection, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            clsSectionValidate blsSectionValidation = new clsSectionValidate();
            try
            {
                if (blsSectionValidation.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRtn = dalSection.UpdateRow(vdrSection);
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
        /// Transactional form of UpdateRow: the update joins rtrn, and the caller must commit or
        /// roll back.
        /// </summary>
        public bool UpdateRow(Standard.dstSection.tblSectionRow vdrSection, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            clsSectionValidate blsSectionValidation = new clsSectionValidate();
            try
            {
                if (blsSectionValidation.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRtn = dalSection.UpdateRow(vdrSection, ref rcnn, ref rtrn);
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
        /// The key decides the path: a row with lngPKSection 5 is updated, while a row with key 0
        /// or a negative key is inserted and rintPKRowJustInserted is passed by ref to the DAL
        /// insert. Unlike InsertRow and UpdateRow this path calls no validator, so nothing is added
        /// to rlsBLLMessage here.
        /// </summary>
        public bool SaveRow(Standard.dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                if (vdrSection.lngPKSection > 0)
                {
                    blnRtn = dalSection.UpdateRow(vdrSection);
                }
                else
                {
                    blnRtn = dalSection.InsertRow(vdrSection, ref rintPKRowJustInserted);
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
        /// Transactional SaveRow: same key test, with rcnn and rtrn forwarded to whichever DAL call
        /// is chosen.
        /// </summary>
        public bool SaveRow(Standard.dstSection.tblSectionRow vdrSection, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALSection dalSection = new clsDALSection();
            try
            {
                if (vdrSection.lngPKSection > 0)
                {
                    blnRtn = dalSection.UpdateRow(vdrSection, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = dalSection.InsertRow(vdrSection, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    }
}
