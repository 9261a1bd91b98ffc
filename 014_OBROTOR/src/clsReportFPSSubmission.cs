/*
 * Business-layer wrapper over clsDALReportFPSSubmission. Each public method creates a fresh
 * data-access object, forwards its arguments and returns that object's bool result, so no state is
 * held between calls. Reads fill a typed DataTable the caller passes by ref, and deletes take a
 * primary key, a foreign key or nothing. InsertRow and UpdateRow first pass the row through
 * clsReportFPSSubmissionValidate and reach the data layer only if it returns true. SaveRow skips
 * validation and picks insert or update from the row's primary key. Overloads taking a
 * SqlConnection and SqlTransaction hand both through so the write joins the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so one instance can serve any number of calls in any order.
    /// </summary>
    public class clsReportFPSSubmission
    {
        #region Select Commands
        /// <summary>
        /// Loads the row with primary key vintPK into rdtReportFPSSubmission through SelectRow. The
        /// table is passed by ref, so the data layer may fill it or replace it. The returned flag
        /// is exactly what SelectRow returns.
        /// </summary>
        public bool GetReportFPSSubmissionRow(int vintPK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
        {
            // Starts true, but the data-layer result always overwrites it unless an exception
            // escapes first.
            bool blnRead = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnRead = cDALReportFPSSubmission.SelectRow(vintPK, ref rdtReportFPSSubmission);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }



            return blnRead;

        }

        /// <summary>
        /// Same pattern as the single-row read, but SelectRows takes no key and fills the table
        /// with whatever rows the data layer selects.
        /// </summary>
        public bool GetReportFPSSubmissionRows(ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
        {
            bool blnRead = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnRead = cDALReportFPSSubmission.SelectRows(ref rdtReportFPSSubmission);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }
            return blnRead;
        }
        #endregion

        #region Delete Commands
        /// <summary>
        /// Deletes by primary key. The bool comes straight from DeleteRow, so that call decides
        /// what false means.
        /// </summary>
        public bool DeleteReportFPSSubmissionRow(int vintPK)
        {
            bool blnDeleted = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();
            
            try
            {
                blnDeleted = cDALReportFPSSubmission.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }


            return blnDeleted;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so the scope of the delete is set entirely by
        /// the data layer.
        /// </summary>
        public bool DeleteReportFPSSubmissionRows()
        {
            bool blnDeleted = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnDeleted = cDALReportFPSSubmission.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        #endregion

        #region Insert Commands
        /// <summary>
        /// Acts as a validation gate: InsertRow in the data layer runs only when
        /// ValidateReportFPSSubmission returns true. Otherwise the method returns false without
        /// touching the database. Only the data layer writes rintPKRowJustInserted, so after failed
        /// validation it keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnUpdated = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();
            clsReportFPSSubmissionValidate cReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();

            try
            {

                // rlsBLLMessage goes to the validator by ref, so the caller reads any validation
                // messages from the same list it passed in.
                if (cReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission, ref rintPKRowJustInserted);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;

        }

        /// <summary>
        /// Transactional overload. rcnn and rtrn go to the data layer by ref and are never opened,
        /// committed, rolled back or closed here. The caller owns the transaction and must finish
        /// it whether this returns true, returns false or throws.
        /// </summary>
        public bool InsertRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnUpdated = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();
            clsReportFPSSubmissionValidate cReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();

            try
            {

                if (cReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;

        }
        #endregion

        #region Update Commands
        /// <summary>
        /// Uses the same validate-then-write gate as InsertRow. It takes no key or out parameter;
        /// only the row is handed to UpdateRow.
        /// </summary>
        public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnUpdated = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();
            clsReportFPSSubmissionValidate cReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();

            try
            {

                if (cReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;
        }

        /// <summary>
        /// Transactional form of UpdateRow. As with the insert overload, the caller keeps ownership
        /// of rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnUpdated = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();
            clsReportFPSSubmissionValidate cReportFPSSubmissionValidate = new clsReportFPSSubmissionValidate();

            try
            {

                if (cReportFPSSubmissionValidate.ValidateReportFPSSubmission(vdrReportFPSSubmission, ref rlsBLLMessage) == true)
                {
                    blnUpdated = cDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdated = false;
                }

            }
            catch (SqlException ex)
            {
                blnUpdated = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }

            return blnUpdated;
        }
        #endregion

        #region Save Commands
        /// <summary>
        /// Chooses the write from lngPKReportFPSSubmission: a value above zero means update, and
        /// zero or negative means insert. For example, key 42 goes to UpdateRow and leaves
        /// rintPKRowJustInserted unchanged, while key 0 goes to InsertRow, which can set it. Unlike
        /// InsertRow and UpdateRow above, no validator runs, so rlsBLLMessage is accepted but never
        /// used.
        /// </summary>
        public bool SaveRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSaved = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {

                if (vdrReportFPSSubmission.lngPKReportFPSSubmission > 0)
                {
                    blnSaved = cDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission);
                }
                else
                {
                    blnSaved = cDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException ex)
            {
                blnSaved = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSaved = false;
                throw ex;
            }

            return blnSaved;
        }

        /// <summary>
        /// Transactional SaveRow. It applies the same key test and passes rcnn and rtrn to
        /// whichever data-layer write is chosen.
        /// </summary>
        public bool SaveRow(dstReportFPSSubmission.tblReportFPSSubmissionRow vdrReportFPSSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSaved = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {

                if (vdrReportFPSSubmission.lngPKReportFPSSubmission > 0)
                {
                    blnSaved = cDALReportFPSSubmission.UpdateRow(vdrReportFPSSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSaved = cDALReportFPSSubmission.InsertRow(vdrReportFPSSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException ex)
            {
                blnSaved = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSaved = false;
                throw ex;
            }

            return blnSaved;
        }

        #endregion

        #region Get Row By FK
        /// <summary>
        /// Fills the table with rows matching company foreign key vintFK through SelectByFKCompany.
        /// vintFK is not checked here, so zero or negative keys reach the data layer as given.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
        {
            bool blnRead = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnRead = cDALReportFPSSubmission.SelectByFKCompany(vintFK, ref rdtReportFPSSubmission);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }



            return blnRead;

        }

        /// <summary>
        /// Same as the company lookup, but filters on the user foreign key through SelectByFKUser.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportFPSSubmission.tblReportFPSSubmissionDataTable rdtReportFPSSubmission)
        {
            bool blnRead = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnRead = cDALReportFPSSubmission.SelectByFKUser(vintFK, ref rdtReportFPSSubmission);
            }
            catch (SqlException ex)
            {
                blnRead = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRead = false;
                throw ex;
            }



            return blnRead;

        }
        #endregion

        #region Delete By FK
        /// <summary>
        /// Deletes the rows the data layer links to company key vintFK. This layer has no
        /// validation or confirmation step before the delete.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnDeleted = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnDeleted = cDALReportFPSSubmission.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }


            return blnDeleted;
        }

        /// <summary>
        /// User-key counterpart of DeleteRowsByFKCompany, forwarding vintFK to DeleteByFKUser.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnDeleted = true;
            clsDALReportFPSSubmission cDALReportFPSSubmission = new clsDALReportFPSSubmission();

            try
            {
                blnDeleted = cDALReportFPSSubmission.DeleteByFKUser(vintFK);
            }
            catch (SqlException ex)
            {
                blnDeleted = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }


            return blnDeleted;
        }
        #endregion
    }
}
