/*
 * Wraps the data layer for PartnerDetails rows. Each call is forwarded to a fresh
 * clsDALPartnerDetails, and that call's bool is returned. InsertRow and UpdateRow run
 * clsPartnerDetailsValidate first and reach the database only when it returns true, adding any
 * messages to the caller's rlsBLLMessage. SaveRow chooses update or insert from the row's key but
 * calls the data layer directly, so that validation does not run on its path. Write methods come
 * in a plain form and a form carrying the caller's SqlConnection and SqlTransaction. No state is
 * kept between calls, and exceptions are rethrown.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// The class holds no fields. Every method creates its own data-layer and validation objects,
    /// so separate calls share nothing.
    /// </summary>
    public class clsPartnerDetails
    {
        /// <summary>
        /// Fills the caller's table with the row keyed by vintPK through SelectRow. The table is
        /// passed by ref so the data layer may fill it or replace it.
        /// </summary>
        public bool GetPartnerDetailsRow(int vintPK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.SelectRow(vintPK, ref rdtPartnerDetails);
            }
            catch (SqlException sex)
            {
                // A failure here reaches the caller as the rethrown exception, not as a false
                // return value.
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Loads rows through SelectRows into the caller's table, with no key or filter applied at
        /// this level.
        /// </summary>
        public bool GetPartnerDetailsRows(ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.SelectRows(ref rdtPartnerDetails);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Deletes the single row keyed by vintPK. No validation or check on related rows is made
        /// here, and the data layer's bool is returned.
        /// </summary>
        public bool DeletePartnerDetailsRow(int vintPK)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Calls DeleteRows with no argument. Its reach is set by the data layer, and nothing here
        /// asks for confirmation or checks the table first.
        /// </summary>
        public bool DeletePartnerDetailsRows()
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Inserts only after ValidatePartnerDetails returns true. On a failed validation the
        /// method returns false without a database call, so rintPKRowJustInserted keeps its
        /// incoming value and rlsBLLMessage carries the validator's messages.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();
            try
            {
                if (objPartnerDetailsValidate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes to the data layer by ref, which is how the caller
                    // receives the new row's key.
                    blnFunctionReturn = objPartnerDetails.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Same validation gate as the plain insert. The insert itself runs on rcnn inside rtrn.
        /// Commit, rollback and closing are left to the caller, including when validation fails and
        /// no command is sent.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn= true;
            clsDALPartnerDetails objPartnerDetails= new clsDALPartnerDetails() ;
            clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();
            try
            {
                if (objPartnerDetailsValidate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objPartnerDetails.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Writes the row only when validation passes. A false result with new entries in
        /// rlsBLLMessage means the stored row was left as it was.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();
            try
            {
                if (objPartnerDetailsValidate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objPartnerDetails.UpdateRow(vdrPartnerDetails);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Transactional update. Validation runs first, and the data-layer update is issued on the
        /// caller's connection and transaction, which this method does not finish.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            clsPartnerDetailsValidate objPartnerDetailsValidate = new clsPartnerDetailsValidate();
            try
            {
                if (objPartnerDetailsValidate.ValidatePartnerDetails(vdrPartnerDetails, ref rlsBLLMessage))
                {
                    blnFunctionReturn = objPartnerDetails.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// A key above zero goes to the data layer's UpdateRow, and zero or below goes to its
        /// InsertRow. For example, key 12 updates that row, while key 0 inserts and hands
        /// rintPKRowJustInserted to the data layer for the new key. Unlike InsertRow and UpdateRow
        /// above, no validation runs on this path, and rlsBLLMessage is neither read nor written.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                // On the update branch rintPKRowJustInserted is left untouched, so it keeps
                // whatever value the caller passed in.
                if (vdrPartnerDetails.lngPKPartnerDetails > 0)
                {
                    blnFunctionReturn = objPartnerDetails.UpdateRow(vdrPartnerDetails);
                }
                else
                {
                    blnFunctionReturn = objPartnerDetails.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Transactional form of SaveRow with the same key rule. The row goes straight to the data
        /// layer without validation, and rlsBLLMessage comes back as passed. Both branches use rcnn
        /// and rtrn, and the caller still owns finishing the transaction.
        /// </summary>
        public bool SaveRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                if (vdrPartnerDetails.lngPKPartnerDetails > 0)
                {
                    blnFunctionReturn = objPartnerDetails.UpdateRow(vdrPartnerDetails, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionReturn = objPartnerDetails.InsertRow(vdrPartnerDetails, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Fetches rows whose employee foreign key equals vintFK through SelectByFKEmployee into
        /// the caller's table. vintFK is passed on unchecked.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.SelectByFKEmployee(vintFK, ref rdtPartnerDetails);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
        
        /// <summary>
        /// Asks the data layer to delete the rows linked to employee vintFK in one call, without
        /// loading or validating them first.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnFunctionReturn = true;
            clsDALPartnerDetails objPartnerDetails = new clsDALPartnerDetails();
            try
            {
                blnFunctionReturn = objPartnerDetails.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sex)
            {
                blnFunctionReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnFunctionReturn = false;
                throw ex;
            }
            return blnFunctionReturn;
        }
    }
}
