/*
 * Business-layer wrapper over clsDALLUActivityGroup: each method creates its own DAL object,
 * forwards the call and returns the DAL's bool, so the class keeps no state between calls. Inserts
 * and updates first pass the row through clsLUActivityGroupValidate.ValidateLUActivityGroup and
 * reach the DAL only if that returns true. The overloads that take rcnn and rtrn hand the caller's
 * connection and transaction to the DAL, so several saves can share one transaction; nothing here
 * commits or rolls it back. SaveRow picks update or insert from the row's primary key.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsLUActivityGroup
    {

        /// <summary>
        /// Fills rdtLUActivityGroup, passed by ref, with the row whose key is vintPK through the
        /// DAL's SelectRow; the returned bool is the DAL's own result.
        /// </summary>
        public bool GetLUActivityGroupRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            try
            {
                bolReturn = objclsDALLUActivityGroup.SelectRow(vintPK, ref rdtLUActivityGroup);
            }
            catch (SqlException sqe)
            {
                // Setting false here never reaches the caller, because the rethrow on the next
                // line leaves the method, so a false return can only come from the DAL call
                // itself.
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Loads every row of the table into rdtLUActivityGroup through the DAL's SelectRows.
        /// </summary>
        public bool GetLUActivityGroupRows(ref DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();
            try
            {
                bolReturn = objclsDALLUActivityGroup.SelectRows(ref rdtLUActivityGroup);
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Removes the single row keyed by vintPK; the result is whatever the DAL's DeleteRow
        /// reports, and no validation or dependency check runs first.
        /// </summary>
        public bool DeleteLUActivityGroupRow(int vintPK)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            try
            {
                bolReturn = objclsDALLUActivityGroup.DeleteRow(vintPK);
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key, filter or validation step.
        /// </summary>
        public bool DeleteLUActivityGroupRows()
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            try
            {
                bolReturn = objclsDALLUActivityGroup.DeleteRows();
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Validates and then inserts outside any caller transaction; rintPKRowJustInserted goes by
        /// ref to the DAL insert, and rlsBLLMessage goes by ref to the validator, so the caller
        /// reads any messages from it afterwards.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            clsLUActivityGroupValidate objclsLUActivityGroupValidate = new clsLUActivityGroupValidate();

            try
            {
                // Validation gates the write: if ValidateLUActivityGroup returns false, the DAL
                // insert is skipped and the method returns false without throwing.
                if (objclsLUActivityGroupValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    bolReturn = objclsDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted);
                }
                else
                {
                    bolReturn = false;
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Same flow as the insert above, except that the DAL receives the caller's rcnn and rtrn,
        /// so the insert joins that transaction; committing, rolling back and closing are left to
        /// the caller.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            clsLUActivityGroupValidate objclsLUActivityGroupValidate = new clsLUActivityGroupValidate();

            try
            {
                if (objclsLUActivityGroupValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    bolReturn = objclsDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    bolReturn = false;
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }
        /// <summary>
        /// Validates the row and then writes it through the DAL's UpdateRow; rlsBLLMessage goes
        /// only to the validator.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            clsLUActivityGroupValidate objclsLUActivityGroupValidate = new clsLUActivityGroupValidate();

            try
            {
                // When validation fails, no update is sent and the method returns false, which
                // sets this case apart from a database error, since that arrives as an exception
                // instead.
                if (objclsLUActivityGroupValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    bolReturn = objclsDALLUActivityGroup.UpdateRow(vdrLUActivityGroup);
                }
                else
                {
                    bolReturn = false;
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Transactional form of the update: the same validation runs, with rcnn and rtrn forwarded
        /// to the DAL's UpdateRow.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();

            clsLUActivityGroupValidate objclsLUActivityGroupValidate = new clsLUActivityGroupValidate();

            try
            {
                if (objclsLUActivityGroupValidate.ValidateLUActivityGroup(vdrLUActivityGroup, ref rlsBLLMessage))
                {
                    bolReturn = objclsDALLUActivityGroup.UpdateRow(vdrLUActivityGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    bolReturn = false;
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Chooses update or insert from lngPKLUActivityGroup: a key of 7 goes to the DAL's
        /// UpdateRow, while 0 or a negative key goes to InsertRow with rintPKRowJustInserted. It
        /// calls the DAL directly rather than this class's InsertRow or UpdateRow, so
        /// ValidateLUActivityGroup does not run on this path and rlsBLLMessage is not used.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();
            try
            {
                // A positive key is taken to mean the row already exists; rintPKRowJustInserted is
                // left untouched on this branch.
                if (vdrLUActivityGroup.lngPKLUActivityGroup > 0)
                {
                    bolReturn = objclsDALLUActivityGroup.UpdateRow(vdrLUActivityGroup);
                }
                else
                {
                    bolReturn = objclsDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test, passing rcnn and rtrn to whichever
        /// DAL call is chosen; like the other SaveRow, it runs no validation.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bolReturn = true;
            DORVAVO.clsDALLUActivityGroup objclsDALLUActivityGroup = new DORVAVO.clsDALLUActivityGroup();
            try
            {
                if (vdrLUActivityGroup.lngPKLUActivityGroup > 0)
                {
                    bolReturn = objclsDALLUActivityGroup.UpdateRow(vdrLUActivityGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    bolReturn = objclsDALLUActivityGroup.InsertRow(vdrLUActivityGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;
        }


    }
}
