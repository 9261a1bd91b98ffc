/*
 * Wraps QUAVOLIX.clsDALCustomer with methods to read, delete, insert, update and save customer
 * rows, and to read or delete them by company foreign key. Each call creates a new DAL object, so
 * nothing is shared between calls. Exceptions always propagate to the caller, so false means the
 * DAL or validation said no. InsertRow and UpdateRow consult clsCustomerValidate before writing,
 * whereas SaveRow goes straight to the DAL. Overloads with a connection and transaction let the
 * caller group writes in one transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsCustomer
    {
        /// <summary>
        /// Loads the customer keyed by vintPK into the caller's table through the DAL and returns
        /// the DAL's flag as is.
        /// </summary>
        public bool GetCustomerRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            try
            {
                bln = dal.SelectRow(vintPK, ref rdtCustomer);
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
        /// Reads all rows the DAL's SelectRows returns, with no filter, into the caller's table.
        /// </summary>
        public bool GetCustomerRows(ref QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            try
            {
                bln = dal.SelectRows(ref rdtCustomer);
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
        /// Deletes one customer by key with no validation. A database error comes back as an
        /// exception rather than false.
        /// </summary>
        public bool DeleteCustomerRow(int vintPK)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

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
        /// Takes no argument; the DAL's DeleteRows determines the scope of the delete.
        /// </summary>
        public bool DeleteCustomerRows()
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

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
        /// Validated insert outside any caller transaction. The new key is requested from the DAL
        /// through rintPKRowJustInserted, which is left unchanged when validation fails.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();
            clsCustomerValidate validate = new clsCustomerValidate();

            try
            {
                // The DAL is reached only if this check passes. Its messages accumulate in the
                // caller's list, which the DAL itself never sees.
                if (validate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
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
        /// Validated insert using the caller's connection and transaction. Committing, rolling back
        /// and closing are left entirely to the caller.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            clsCustomerValidate validate = new clsCustomerValidate();

            try
            {
                if (validate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    bln = dal.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validated update outside any caller transaction. The key already on the row selects the
        /// record to change.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            clsCustomerValidate validate = new clsCustomerValidate();

            try
            {
                if (validate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrCustomer);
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
        /// Validated update inside the caller's transaction. The connection and transaction pass
        /// through untouched by this class.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            clsCustomerValidate validate = new clsCustomerValidate();

            try
            {
                if (validate.ValidateCustomer(vdrCustomer, ref rlsBLLMessage))
                {
                    bln = dal.UpdateRow(vdrCustomer, ref rcnn, ref rtrn);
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
        /// Routes by key straight to the DAL. clsCustomerValidate is not called here, so rows saved
        /// this way are written without that check and rlsBLLMessage stays as passed.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();
            try
            {
                // Example: lngPKCustomer 15 leads to an update with rintPKRowJustInserted
                // untouched. A key of 0 or below leads to an insert that hands that variable to
                // the DAL.
                if (vdrCustomer.lngPKCustomer > 0)
                {
                    bln = dal.UpdateRow(vdrCustomer);
                }
                else
                {
                    bln = dal.InsertRow(vdrCustomer, ref rintPKRowJustInserted);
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
        /// Same unvalidated key routing as the SaveRow above, carried out on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();
            try
            {
                if (vdrCustomer.lngPKCustomer > 0)
                {
                    bln = dal.UpdateRow(vdrCustomer, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = dal.InsertRow(vdrCustomer, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public bool GetRowsByFKCompany(int vintFK, ref QUAVOLIX.Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

            try
            {
                // Fetches only customers whose company foreign key equals vintFK, filling the
                // caller's table by reference.
                bln = dal.SelectByFKCompany(vintFK, ref rdtCustomer);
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
        /// Deletes all customers linked to company vintFK in a single DAL call, with no validation
        /// beforehand.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool bln = true;
            QUAVOLIX.clsDALCustomer dal = new QUAVOLIX.clsDALCustomer();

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
