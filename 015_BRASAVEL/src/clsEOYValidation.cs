/*
 * Business-layer operations on EOY validation rows. Each method creates its own
 * clsDALEOYValidation and hands the work to it, so no state is kept between calls. Reads and
 * deletes pass straight through and return the DAL's Boolean. InsertRow and UpdateRow first run
 * clsEOYValidationValidate and call the DAL only when it returns true, while SaveRow picks update
 * or insert from the row's key without that check. Overloads taking rcnn and rtrn pass the
 * caller's connection and transaction to the DAL; this class never opens, commits, rolls back or
 * closes them.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so any instance serves equally well and its methods can be called in any
    /// order.
    /// </summary>
    public class clsEOYValidation 
    {
        
        /// <summary>
        /// Asks the DAL's SelectRow for key vintPK, passing rdtEOYValidation by ref so the DAL can
        /// fill or replace it; the return value is the DAL's status.
        /// </summary>
        public Boolean GetEOYValidationRow(Int32 vintPK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.SelectRow(vintPK, ref rdtEOYValidation);
            }

            catch (SqlException ex)
            {

                // Exceptions never become a false return, because both catch branches rethrow.
                // False reaches the caller only from the DAL or, in the insert and update methods,
                // from the validator.
                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }


        /// <summary>
        /// Same as GetEOYValidationRow but without a key: rdtEOYValidation receives whatever the
        /// DAL's SelectRows produces.
        /// </summary>
        public Boolean GetEOYValidationRows(ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.SelectRows( ref rdtEOYValidation);
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }


        /// <summary>
        /// Deletes through the DAL by vintPK. A key that matches nothing is reported however the
        /// DAL reports it, since this method adds no check of its own.
        /// </summary>
        public Boolean DeleteEOYValidationRow(Int32 vintPK)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.DeleteRow(vintPK);
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }

        /// <summary>
        /// Takes no argument and passes straight to the DAL's DeleteRows, with no guard or
        /// confirmation at this layer.
        /// </summary>
        public Boolean DeleteEOYValidationRows()
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.DeleteRows();
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }



        /// <summary>
        /// Validation runs before the DAL. The same rlsBLLMessage list goes to the validator by
        /// ref, so any messages it adds are what the caller reads after a false return.
        /// </summary>
        public Boolean InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate cls_clsEOYValidationValidate = new clsEOYValidationValidate();

            try
            {
                // Only a true from the validator leads to the insert. On false, the DAL isn't
                // called and rintPKRowJustInserted keeps the caller's value.
                if (cls_clsEOYValidationValidate.ValidateEOYValidation(vdrEOYValidation, ref rlsBLLMessage) == true) // Make sure record is valid   
                {
                    blnRecordStatus = cls_clsDALEOYValidation.InsertRow(vdrEOYValidation, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRecordStatus = false;
                }
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }




        /// <summary>
        /// Same as the InsertRow above, but rcnn and rtrn are passed by ref to the DAL so the
        /// insert can run within the caller's connection and transaction; the caller still decides
        /// whether to commit.
        /// </summary>
        public Boolean InsertRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                                , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate cls_clsEOYValidationValidate = new clsEOYValidationValidate();

            try
            {
                if (cls_clsEOYValidationValidate.ValidateEOYValidation(vdrEOYValidation, ref rlsBLLMessage) == true) // Make sure record is valid   
                {

                    blnRecordStatus = cls_clsDALEOYValidation.InsertRow(vdrEOYValidation, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRecordStatus = false;
                }
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }


        /// <summary>
        /// Validates, then updates through the DAL. Unlike SaveRow, this always takes the update
        /// path, whatever lngPKEOYValidation holds.
        /// </summary>
        public Boolean UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate cls_clsEOYValidationValidate = new clsEOYValidationValidate();

            try
            {
                if (cls_clsEOYValidationValidate.ValidateEOYValidation(vdrEOYValidation, ref rlsBLLMessage) == true) // Make sure record is valid   
                {
                    blnRecordStatus = cls_clsDALEOYValidation.UpdateRow(vdrEOYValidation);
                }
                else
                {
                    blnRecordStatus = false;
                }
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }



        /// <summary>
        /// Same as the UpdateRow above, but within the caller's connection and transaction. If
        /// validation fails, the DAL isn't called and rtrn is left for the caller to roll back or
        /// carry on.
        /// </summary>
        public Boolean UpdateRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref List<clsBLLMessage> rlsBLLMessage
                                , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();
            clsEOYValidationValidate cls_clsEOYValidationValidate = new clsEOYValidationValidate();

            try
            {
                if (cls_clsEOYValidationValidate.ValidateEOYValidation(vdrEOYValidation, ref rlsBLLMessage) == true) // Make sure record is valid   
                {

                    blnRecordStatus = cls_clsDALEOYValidation.UpdateRow(vdrEOYValidation, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRecordStatus = false;
                }
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }


        /// <summary>
        /// Chooses the operation by key: an lngPKEOYValidation of 42 goes to UpdateRow, while 0 or
        /// any negative value goes to InsertRow. The validator isn't called here, and rlsBLLMessage
        /// isn't read or changed.
        /// </summary>
        public Boolean SaveRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            { 
                // On the update branch, rintPKRowJustInserted is left as the caller passed it;
                // only the insert branch hands it to the DAL.
                if (vdrEOYValidation.lngPKEOYValidation > 0) // Update
                {
                    blnRecordStatus = cls_clsDALEOYValidation.UpdateRow(vdrEOYValidation);
                }
                else //Add
                {
                    blnRecordStatus = cls_clsDALEOYValidation.InsertRow(vdrEOYValidation, ref rintPKRowJustInserted);
                }

            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }

        /// <summary>
        /// Same key test as the SaveRow above, with rcnn and rtrn forwarded to whichever DAL call
        /// is chosen, so both paths use the caller's connection and transaction.
        /// </summary>
        public Boolean SaveRow(dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                              , ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                if (vdrEOYValidation.lngPKEOYValidation > 0) // Update
                { 
                    blnRecordStatus = cls_clsDALEOYValidation.UpdateRow(vdrEOYValidation, ref rcnn, ref rtrn);
                }
                else //Add
                {
                    blnRecordStatus = cls_clsDALEOYValidation.InsertRow(vdrEOYValidation, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }




        /// <summary>
        /// Fills rdtEOYValidation with whatever the DAL's SelectByFKCompany returns for vintFK.
        /// vintFK isn't checked, so zero or negative values reach the DAL as given.
        /// </summary>
        public Boolean GetRowsByFKCompany(Int32 vintFK, ref dstEOYValidation.tblEOYValidationDataTable rdtEOYValidation)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.SelectByFKCompany(vintFK, ref rdtEOYValidation);
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }

        /// <summary>
        /// Hands vintFK to the DAL's DeleteByFKCompany and returns the DAL's status unchanged.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(Int32 vintFK)
        {
            Boolean blnRecordStatus = true;
            clsDALEOYValidation cls_clsDALEOYValidation = new clsDALEOYValidation();

            try
            {
                blnRecordStatus = cls_clsDALEOYValidation.DeleteByFKCompany(vintFK);
            }

            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;
        }





    }
}
