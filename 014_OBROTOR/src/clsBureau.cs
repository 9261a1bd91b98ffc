/*
 * Provides business-layer access to bureau rows. Each method makes its own new
 * QUAVOLIX.clsDALBureau, forwards its arguments, and returns the data layer's boolean result.
 * InsertRow and UpdateRow first call clsBureauValidate, and they reach the database only when it
 * returns true. The overloads that take a SqlConnection and SqlTransaction pass both by ref to the
 * data layer, so the write runs in the caller's transaction. No state is kept between calls, and
 * exceptions from the validator or the data layer reach the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsBureau
    {
        /// <summary>
        /// Fills the caller's table with the row keyed by vintPK through the data layer's
        /// SelectRow. The table is passed by ref so that SelectRow works on the caller's own
        /// instance. The result is exactly SelectRow's return value.
        /// </summary>
        public bool GetBureauRow(int vintPK, ref dstBureau.tblBureauDataTable rdtBureau)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                blnSuccess = objBureau.SelectRow(vintPK, ref rdtBureau);
            }
            catch (SqlException sqlex)
            {
                // A database error is rethrown to the caller, not turned into a false return. In
                // every method of this class, false comes only from the data layer's own result or
                // from failed validation.
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads rows into the caller's table through SelectRows, which takes no key or filter
        /// argument. Any narrowing of the result is up to the data layer.
        /// </summary>
        public bool GetBureauRows(ref dstBureau.tblBureauDataTable rdtBureau)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                blnSuccess = objBureau.SelectRows(ref rdtBureau);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the one row keyed by vintPK. No validator is called first, so any check that the
        /// row may be removed must happen before this call.
        /// </summary>
        public bool DeleteBureauRow(int vintPK)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                blnSuccess = objBureau.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Calls the data layer's DeleteRows, which takes no key at all. The scope of what it
        /// removes is set entirely inside the data layer.
        /// </summary>
        public bool DeleteBureauRows()
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                blnSuccess = objBureau.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validation gates the insert. If ValidateBureau returns false, the data layer is never
        /// called, the method returns false, and rintPKRowJustInserted keeps the value the caller
        /// passed in. If validation passes, the data layer's InsertRow receives
        /// rintPKRowJustInserted by ref to report the new key.
        /// </summary>
        public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();
            clsBureauValidate objValidateBureau = new clsBureauValidate();

            try
            {
                if (objValidateBureau.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnSuccess = objBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    // This branch makes no database call. rlsBLLMessage was passed by ref to the
                    // validator, so the caller reads the outcome from its own list.
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Follows the same validate-then-insert flow as the overload above, but forwards rcnn and
        /// rtrn by ref. The insert therefore joins the caller's open transaction. This method
        /// neither commits, rolls back nor closes them; the caller owns all three steps.
        /// </summary>
        public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();
            clsBureauValidate objValidateBureau = new clsBureauValidate();

            try
            {
                if (objValidateBureau.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnSuccess = objBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted,
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates the row, then updates it through the data layer. When validation fails it
        /// returns false and sends nothing to the database.
        /// </summary>
        public bool UpdateRow(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();
            clsBureauValidate objValidateBureau = new clsBureauValidate();

            try
            {
                if (objValidateBureau.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnSuccess = objBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This transactional form of UpdateRow hands rcnn and rtrn straight to the data layer. A
        /// later failure can be rolled back together with the caller's other writes in the same
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();
            clsBureauValidate objValidateBureau = new clsBureauValidate();

            try
            {
                if (objValidateBureau.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnSuccess = objBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Chooses the operation by the row's key. For example, lngPKBureau 42 goes to the data
        /// layer's UpdateRow, and rintPKRowJustInserted is left as passed. A key of 0 or any
        /// negative value goes to the data layer's InsertRow, which receives rintPKRowJustInserted
        /// by ref for the new key.
        /// </summary>
        public bool SaveRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                if (vdrBureau.lngPKBureau > 0)
                {
                    blnSuccess = objBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    blnSuccess = objBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Uses the same key test as the SaveRow above. On both paths rcnn and rtrn are forwarded,
        /// so either write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALBureau objBureau = new QUAVOLIX.clsDALBureau();

            try
            {
                if (vdrBureau.lngPKBureau > 0)
                {
                    blnSuccess = objBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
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
