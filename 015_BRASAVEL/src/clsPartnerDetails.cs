namespace BRASAVEL
{
    using DORVAVO;
    using DORVAVO.Datasets.Standard;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    /// <summary>
    /// Business-layer wrapper for partners' details per employee. Insert and update run validation
    /// first and add its messages to the caller's list. The SaveRow overloads skip validation.
    /// </summary>
    public class clsPartnerDetails
    {
        public bool GetPartnerDetailsRow(int vintPK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.SelectRow(vintPK, ref rdtPartnerDetails);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool GetPartnerDetailsRows(ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.SelectRows(ref rdtPartnerDetails);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Deletes one partner details row by primary key and returns the data layer's result.
        /// </summary>
        public bool DeletePartnerDetailsRow(int vintPK)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.DeleteRow(vintPK);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Deletes every partner details row through the data layer, with no filter applied here.
        /// </summary>
        public bool DeletePartnerDetailsRows()
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.DeleteRows();
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Validation runs before any database call, so invalid rows never reach the data layer.
        /// The messages explain why false came back.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    flag = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Same as the plain insert but runs on the caller's connection and transaction, so it
        /// commits or rolls back with the caller's other writes. Committing is left to the caller.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    flag = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Validates, then updates on a connection of its own. A validation failure returns false
        /// with messages and makes no call to the database.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    flag = details.UpdateRow(vdrPartnerDetails);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Transactional update. A false return does not roll back the caller's transaction here;
        /// the caller must do that.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            clsPartnerDetailsValidate validate = new clsPartnerDetailsValidate();
            try
            {
                if (validate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    flag = details.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Updates when the key is positive and inserts otherwise. Zero or a negative key means a
        /// new row. Unlike InsertRow and UpdateRow, no validation runs and no message is added.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                if (vdrPartnerDetails.lngPKPartnerDetails > 0L)
                {
                    flag = details.UpdateRow(vdrPartnerDetails);
                }
                else
                {
                    flag = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Transactional version of SaveRow that chooses insert or update by the same rule, using
        /// the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                if (vdrPartnerDetails.lngPKPartnerDetails > 0L)
                {
                    flag = details.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = details.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        // Get the partner details row based on the foreign key.
        public bool GetRowsByFKEmployee(int vintFK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.SelectByFKEmployee(vintFK, ref rdtPartnerDetails);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        // Delete the partner details row based on the foreign key.
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool flag = true;
            clsDALPartnerDetails details = new clsDALPartnerDetails();
            try
            {
                flag = details.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }
    }
}
