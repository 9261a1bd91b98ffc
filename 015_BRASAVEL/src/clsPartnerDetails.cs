/*
 * Passes partner detail reads, deletes, inserts and updates to a data-access object, and reports
 * each outcome as a bool. Every method creates its own clsDALPartnerDetails, so calls share no
 * state. InsertRow and UpdateRow first run clsPartnerDetailsValidate, which can add messages to
 * the caller's list and blocks the write when it fails. SaveRow skips that check and picks insert
 * or update from the row's key. Overloads that take a connection and transaction pass them by ref
 * to the data layer, so the write runs inside work the caller has already opened.
 */
namespace BRASAVEL
{
    using DORVAVO;
    using DORVAVO.Datasets.Standard;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPartnerDetails
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK. The returned flag is whatever
        /// SelectRow reports.
        /// </summary>
        public bool GetPartnerDetailsRow(int vintPK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                blnSuccess = details.SelectRow(vintPK, ref rdtPartnerDetails);
            }
            catch (SqlException ex)
            {
                // The next line rethrows, so a database error reaches the caller as an exception
                // and the method returns no value. The same pattern is used in every catch block
                // below.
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
        /// Loads every partner row into the caller's table. No filter is passed to the data layer.
        /// </summary>
        public bool GetPartnerDetailsRows(ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                blnSuccess = details.SelectRows(ref rdtPartnerDetails);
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
        /// Removes the single row whose key is vintPK and returns the data layer's flag.
        /// </summary>
        public bool DeletePartnerDetailsRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                blnSuccess = details.DeleteRow(vintPK);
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
        /// DeleteRows takes no key or filter, so this call asks the data layer to remove all
        /// partner rows.
        /// </summary>
        public bool DeletePartnerDetailsRows()
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                blnSuccess = details.DeleteRows();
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
        /// On a valid row the data layer inserts it and writes the new key into
        /// rintPKRowJustInserted. On an invalid row nothing is written and the reasons are left in
        /// rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                // Validation must run before the write so that an invalid row never reaches the
                // database.
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnSuccess = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
                }
                else
                {
                    // Rejected rows return false without a database call, and
                    // rintPKRowJustInserted keeps the value the caller passed in.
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
        /// Same as the plain InsertRow, but the insert runs on the caller's connection and
        /// transaction. Neither is opened or ended here, so committing or rolling back stays with
        /// the caller.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnSuccess = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates the row and, only if it passes, writes its changed values through the data
        /// layer's UpdateRow.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnSuccess = details.UpdateRow(vdrPartnerDetails);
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
        /// Transactional form of UpdateRow. The caller's connection and transaction go by ref to
        /// the data layer, and the outcome is settled by the caller.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnSuccess = details.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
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
        /// Chooses the write from the row's key and runs no validation first. For example, a key of
        /// 0 inserts the row and puts the new key in rintPKRowJustInserted. A key of 17 updates row
        /// 17 and leaves rintPKRowJustInserted as passed.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                // Any positive key counts as an existing row. Zero or a negative key is treated as
                // new.
                if (vdrPartnerDetails.lngPKPartnerDetails > 0L)
                {
                    blnSuccess = details.UpdateRow(vdrPartnerDetails);
                }
                else
                {
                    blnSuccess = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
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
        /// Same insert-or-update choice as the SaveRow above, with both paths run on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                if (vdrPartnerDetails.lngPKPartnerDetails > 0L)
                {
                    blnSuccess = details.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        // Get the partner details row based on the foreign key.
        public bool GetRowsByFKEmployee(int vintFK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                // vintFK is an employee key, so the table receives every partner row linked to
                // that employee, not a lookup by the partner row's own key.
                blnSuccess = details.SelectByFKEmployee(vintFK, ref rdtPartnerDetails);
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

        // Delete the partner details row based on the foreign key.
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                // Deletes all partner rows tied to employee vintFK in one data-layer call.
                blnSuccess = details.DeleteByFKEmployee(vintFK);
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
