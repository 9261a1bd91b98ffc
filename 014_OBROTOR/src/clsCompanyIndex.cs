/*
 * Wraps DORVAVO.clsDALCompanyIndex from the BRASAVEL namespace. It offers get, delete, insert,
 * update and save of company index rows, plus read and delete by company foreign key. Each method
 * builds its own DAL object, returns that object's success flag and lets its exceptions propagate.
 * InsertRow and UpdateRow run clsCompanyIndexValidate before writing, but SaveRow calls the DAL
 * directly, so rows saved through it skip validation. Overloads with a connection and transaction
 * let several writes share the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;

namespace BRASAVEL
{
    public class clsCompanyIndex
    {
        /// <summary>
        /// The DAL fills the caller's table with the row keyed by vintPK. The ref parameter lets it
        /// work on the caller's instance, and its boolean is returned unchanged.
        /// </summary>
        public bool GetCompanyIndexRow(int vintPK, ref DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                bln = dal.SelectRow(vintPK, ref rdtCompanyIndex);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Unfiltered read: the DAL's SelectRows fills the caller's table.
        /// </summary>
        public bool GetCompanyIndexRows(ref DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                bln = dal.SelectRows(ref rdtCompanyIndex);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Deletes by primary key with no validation. A database failure surfaces as an exception,
        /// not as false.
        /// </summary>
        public bool DeleteCompanyIndexRow(int vintPK)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                bln = dal.DeleteRow(vintPK);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Takes no key or filter, so the DAL's DeleteRows alone decides which rows are removed.
        /// </summary>
        public bool DeleteCompanyIndexRows()
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                bln = dal.DeleteRows();
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Validates first and inserts only on success. rintPKRowJustInserted is passed to the DAL
        /// by reference for the new key, and it stays as passed if the row is rejected.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();
            clsCompanyIndexValidate validate = new clsCompanyIndexValidate();

            try
            {
                // Only validation writes to rlsBLLMessage, because the DAL never receives the
                // list. After a false return, entries there explain a rejection, while an empty
                // list suggests the DAL reported the failure.
                if (validate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Transactional insert: the caller's connection and transaction go to the DAL. None of
        /// these methods commit, roll back or close them.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            clsCompanyIndexValidate validate = new clsCompanyIndexValidate();

            try
            {
                if (validate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Validated update without an outside transaction. The row's own key identifies the
        /// record, so no key output is needed.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            clsCompanyIndexValidate validate = new clsCompanyIndexValidate();

            try
            {
                if (validate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrCompanyIndex);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Validated update that runs inside the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            clsCompanyIndexValidate validate = new clsCompanyIndexValidate();

            try
            {
                if (validate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrCompanyIndex, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Picks update or insert from the key but calls the DAL directly. clsCompanyIndexValidate
        /// is not run on this path, and rlsBLLMessage is left as passed. The clsBatchNumber
        /// counterpart, by contrast, routes through its validating methods.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();
            try
            {
                // Example: lngPKCompanyIndex 7 updates the existing row and leaves
                // rintPKRowJustInserted untouched. A key of 0 or a negative value takes the insert
                // branch and passes the key variable to the DAL.
                if (vdrCompanyIndex.lngPKCompanyIndex > 0)
                {
                    bln = dal.UpdateRow(vdrCompanyIndex);
                }
                else
                {
                    bln = dal.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        /// <summary>
        /// Same unvalidated routing as the SaveRow above. The caller's connection and transaction
        /// are passed to whichever DAL call is chosen.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();
            try
            {
                if (vdrCompanyIndex.lngPKCompanyIndex > 0)
                {
                    bln = dal.UpdateRow(vdrCompanyIndex, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = dal.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
        // Foreign Key: FKCompany
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                // Selects only the company index rows whose company foreign key equals vintFK. The
                // caller's table receives them by reference.
                bln = dal.SelectByFKCompany(vintFK, ref rdtCompanyIndex);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }

        /// <summary>
        /// Removes every company index row tied to company vintFK in one DAL call. No per-row check
        /// or validation is made first.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool bln = true;
            DORVAVO.clsDALCompanyIndex dal = new DORVAVO.clsDALCompanyIndex();

            try
            {
                bln = dal.DeleteByFKCompany(vintFK);
            }
            catch (SqlException errSQL)
            {
                bln = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                bln = false;
                throw err;
            }
            return bln;
        }
    }
}
