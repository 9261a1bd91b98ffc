/*
 * Business-layer access to submission pay-link rows. Each method builds a new
 * clsDALNestSubmissionPayLink and forwards to it, so calls share no state. Besides key-based reads
 * and deletes, rows can be read or deleted by either of two foreign-key values. Insert and update
 * pass through clsNestSubmissionPayLinkValidate first and return false if it rejects the row,
 * while SaveRow routes by key without that check. The write overloads accept the caller's
 * connection and transaction, so several writes can share one unit of work.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsNestSubmissionPayLink
    {



        /// <summary>
        /// Loads the row with key vintPK into the caller's table, which is passed by reference, and
        /// returns the found flag reported by SelectRow.
        /// </summary>
        public Boolean GetNestSubmissionPayLinkRow(Int32 vintPK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            Boolean blnRowsFound = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnRowsFound = clsDAL.SelectRow(vintPK, ref rdtNestSubmissionPayLink);
            }
            catch (SqlException SQLex)
            {
                blnRowsFound = false;
                // The exception is rethrown, so a caller sees either a real data-layer result or
                // an exception, never a false caused by the error itself.
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRowsFound = false;
                throw ex;
            }

            return blnRowsFound;
        }

        /// <summary>
        /// Takes no key or filter, so the data layer's SelectRows alone decides which rows are
        /// loaded.
        /// </summary>
        public Boolean GetNestSubmissionPayLinkRows(ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            Boolean blnRowsFound = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnRowsFound = clsDAL.SelectRows( ref rdtNestSubmissionPayLink);
            }
            catch (SqlException SQLex)
            {
                blnRowsFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRowsFound = false;
                throw ex;
            }

            return blnRowsFound;
        }
        /// <summary>
        /// Deletes one row by key with no validation step. The result is DeleteRow's own flag.
        /// </summary>
        public Boolean DeleteNestSubmissionPayLinkRow(Int32 vintPK)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Passes no key, so the data layer determines which rows DeleteRows removes.
        /// </summary>
        public Boolean DeleteNestSubmissionPayLinkRows()
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }


        /// <summary>
        /// The row is checked by the validator before any database work. Only an accepted row is
        /// inserted, and the new key can come back through rintPKRowJustInserted.
        /// </summary>
        public Boolean InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            clsNestSubmissionPayLinkValidate clsVal = new clsNestSubmissionPayLinkValidate();


            try
            {
                // The validator receives the caller's message list by reference, so its messages
                // are readable after a false return. A rejected row never reaches the data layer.
                if (clsVal.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Same validation-then-insert sequence, but the caller's open connection and transaction
        /// go to the data layer. Committing, rolling back and closing stay with the caller.
        /// </summary>
        public Boolean InsertRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                                 ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            clsNestSubmissionPayLinkValidate clsVal = new clsNestSubmissionPayLinkValidate();


            try
            {
                if (clsVal.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted,
                                                  ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Validates first and updates only when the validator returns true. A rejected row returns
        /// false and leaves the database unchanged.
        /// </summary>
        public Boolean UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsVal = new clsNestSubmissionPayLinkValidate();

            try
            {
                if (clsVal.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage ) )
                {
                    blnSuccess = clsDAL.UpdateRow(vdrNestSubmissionPayLink);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Transactional update. The connection and transaction are forwarded untouched, so this
        /// change succeeds or fails together with the caller's other work in that transaction.
        /// </summary>
        public Boolean UpdateRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref List<clsBLLMessage> rlsBLLMessage , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();
            clsNestSubmissionPayLinkValidate clsVal = new clsNestSubmissionPayLinkValidate();

            try
            {
                if (clsVal.ValidateNestSubmissionPayLink(vdrNestSubmissionPayLink, ref rlsBLLMessage))
                {
                    blnSuccess = clsDAL.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


    

        /// <summary>
        /// Routes the row by its key straight to the data layer without calling the validator, so
        /// the row is saved as given.
        /// </summary>
        public Boolean SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();


            try
            {
                // Example: a key of 5 takes the update path. A key of 0, as an unsaved row would
                // normally carry, takes the insert path, and so does any negative key.
                if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
                {
                    blnSuccess = clsDAL.UpdateRow(vdrNestSubmissionPayLink);
                }
                else
                {
                    // rintPKRowJustInserted can only change here. After an update it still holds
                    // the caller's original value.
                    blnSuccess = clsDAL.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Makes the same key-based routing as the overload above, but both branches receive the
        /// caller's connection and transaction.
        /// </summary>
        public Boolean SaveRow(dstNestSubmissionPayLink.tblNestSubmissionPayLinkRow vdrNestSubmissionPayLink,
                                 ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                                 ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();


            try
            {
                if (vdrNestSubmissionPayLink.lngPKNestSubmissionPayLink > 0)
                {
                    blnSuccess = clsDAL.UpdateRow(vdrNestSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = clsDAL.InsertRow(vdrNestSubmissionPayLink, ref rintPKRowJustInserted,
                                                  ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Fills the caller's table with rows whose NestTransaction foreign key equals vintFK. The
        /// result flag comes straight from SelectByFKNestTransaction.
        /// </summary>
        public Boolean GetRowsByFKNestTransaction(Int32 vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.SelectByFKNestTransaction(vintFK, ref rdtNestSubmissionPayLink);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Pay-side counterpart of the lookup above: vintFK is matched through SelectByFKPay, so
        /// the same table type can be filled from either foreign key.
        /// </summary>
        public Boolean GetRowsByFKPay(Int32 vintFK, ref dstNestSubmissionPayLink.tblNestSubmissionPayLinkDataTable rdtNestSubmissionPayLink)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.SelectByFKPay(vintFK, ref rdtNestSubmissionPayLink);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }


        /// <summary>
        /// Removes, in one call and without validation, the rows the data layer matches to the
        /// given NestTransaction key. This method offers no way to pass the caller's connection or
        /// transaction.
        /// </summary>
        public Boolean DeleteRowsByFKNestTransaction(Int32 vintFK)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.DeleteByFKNestTransaction(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }
        /// <summary>
        /// Pay-key counterpart of the delete above. The returned flag is DeleteByFKPay's result,
        /// and exceptions propagate as in every other method here.
        /// </summary>
        public Boolean DeleteRowsByFKPay(Int32 vintFK)
        {
            Boolean blnSuccess = true;

            clsDALNestSubmissionPayLink clsDAL = new clsDALNestSubmissionPayLink();

            try
            {
                blnSuccess = clsDAL.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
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
