/*
 * Business-layer wrapper for beneficiary-type rows: each public method creates its own
 * clsDALBeneficiaryType, forwards to the matching data-access call and returns that call's bool.
 * Insert and update first pass the row and the caller's message list to
 * clsBeneficiaryTypeValidate.ValidateBeneficiaryType, and reach the data layer only when it
 * returns true. SaveRow picks update or insert from the row's primary key and calls the data layer
 * directly. Overloads that take a SqlConnection and SqlTransaction hand them on, so the write runs
 * inside work the caller started; nothing here opens, commits or rolls them back.
 */
using System;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using System.Data.SqlClient;
using GalneRen.Portal;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// The class has no fields, so instances are interchangeable and no call depends on an earlier
    /// one.
    /// </summary>
    public class clsBeneficiaryType
    {
        

        /// <summary>
        /// Loads one row by key. The caller passes rdtBeneficiaryType by ref into SelectRow, which
        /// fills it, and the DAL's bool comes back unchanged.
        /// </summary>
        public bool GetBeneficiaryTypeRow
                   (int vintPK, ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                blnRtn = objDALBeneficiaryType.SelectRow(vintPK, ref rdtBeneficiaryType);
            }
            catch (SqlException err)
            {
                // Both handlers rethrow, so exceptions reach the caller. A false result comes only
                // from the data layer or, in the write methods, from validation.
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Fills the caller's table from SelectRows. The table is supplied by the caller, not
        /// created here.
        /// </summary>
        public bool GetBeneficiaryTypeRows(ref dstBeneficiaryType.tblBeneficiaryTypeDataTable rdtBeneficiaryType)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                blnRtn = objDALBeneficiaryType.SelectRows(ref rdtBeneficiaryType);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Deletes the row with key vintPK in a single DAL call. There is no transaction overload,
        /// so this delete cannot be grouped with other writes through this class.
        /// </summary>
        public bool DeleteBeneficiaryTypeRow(int vintPK)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                blnRtn = objDALBeneficiaryType.DeleteRow(vintPK);
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Forwards to DeleteRows with no filter argument, so the scope of the delete is whatever
        /// that DAL method applies. Nothing is checked first.
        /// </summary>
        public bool DeleteBeneficiaryTypeRows()
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                blnRtn = objDALBeneficiaryType.DeleteRows();
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Validates, then inserts, with no outer transaction. The new key is not produced here; it
        /// is passed by ref to the DAL, which is the only place rintPKRowJustInserted can change.
        /// </summary>
        public bool InsertRow
                  (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted
                  , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate objBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();

            try
            {
                // Any messages the validator adds land in the caller's rlsBLLMessage. On false the
                // insert is skipped, and the method returns false with the key untouched.
                if (objBeneficiaryTypeValidate.ValidateBeneficiaryType
                   (vdrBeneficiaryType, ref rlsBLLMessage))
                {
                    blnRtn = objDALBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Same flow as the insert above, but rcnn and rtrn go by ref to the DAL so the insert
        /// joins the caller's transaction. The caller owns both and decides whether to commit or
        /// roll back, including when validation fails and nothing was written.
        /// </summary>
        public bool InsertRow
                   (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate objBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();

            try
            {
                if (objBeneficiaryTypeValidate.ValidateBeneficiaryType
                    (vdrBeneficiaryType, ref rlsBLLMessage))
                {
                    blnRtn = objDALBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Runs the same validator as insert before UpdateRow. The row itself identifies the record
        /// to change, so no key argument is taken.
        /// </summary>
        public bool UpdateRow
                    (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType
                     , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate objBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();

            try
            {
                if (objBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage))
                {
                    blnRtn = objDALBeneficiaryType.UpdateRow(vdrBeneficiaryType);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Validation runs before anything uses rcnn. A rejected row therefore leaves the caller's
        /// transaction exactly as it was passed in.
        /// </summary>
        public bool UpdateRow
                    (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();
            clsBeneficiaryTypeValidate objBeneficiaryTypeValidate = new clsBeneficiaryTypeValidate();

            try
            {
                if (objBeneficiaryTypeValidate.ValidateBeneficiaryType(vdrBeneficiaryType, ref rlsBLLMessage))
                {
                    blnRtn = objDALBeneficiaryType.UpdateRow(vdrBeneficiaryType, ref rcnn, ref rtrn);
                }
                else blnRtn = false;
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }
        /// <summary>
        /// Inserts or updates by key with no validation step. rlsBLLMessage is accepted but is
        /// neither read nor written here.
        /// </summary>
        public bool SaveRow
                    (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted
                     , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                // A key above zero means an existing row: for example, lngPKBeneficiaryType 12
                // goes to UpdateRow. A key of 0 or any negative value is treated as new and
                // inserted.
                if (vdrBeneficiaryType.lngPKBeneficiaryType > 0)
                {
                    blnRtn = objDALBeneficiaryType.UpdateRow(vdrBeneficiaryType);
                }
                else
                {
                    // Only this branch can set rintPKRowJustInserted; after an update the caller's
                    // value stays as it was.
                    blnRtn = objDALBeneficiaryType.InsertRow(vdrBeneficiaryType, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test, with the caller's connection and
        /// transaction forwarded to whichever DAL call is chosen.
        /// </summary>
        public bool SaveRow
                    (dstBeneficiaryType.tblBeneficiaryTypeRow vdrBeneficiaryType, ref int rintPKRowJustInserted
                    , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALBeneficiaryType objDALBeneficiaryType = new clsDALBeneficiaryType();

            try
            {
                if (vdrBeneficiaryType.lngPKBeneficiaryType > 0)
                {
                    blnRtn = objDALBeneficiaryType.UpdateRow(vdrBeneficiaryType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALBeneficiaryType.InsertRow
                             (vdrBeneficiaryType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }

            return blnRtn;
        }

    }
}
