using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsAccountCompany
    {
        /// <summary>
        /// The link row matching vintPK is loaded into the caller's table through the ref
        /// parameter. Exceptions are rethrown.
        /// </summary>
        public bool  GetAccountCompanyRow(int vintPK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to select the row
                blnRetValue = clsDALAccountCompany.SelectRow(vintPK, ref rdtAccountCompany);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                // Exceptions reach the caller, so a false result means only that the data layer or
                // validation reported failure.
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// All account and company link rows are loaded into the caller's table.
        /// </summary>
        public bool GetAccountCompanyRows(ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to select the rows
                blnRetValue = clsDALAccountCompany.SelectRows(ref rdtAccountCompany);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Only the link with key vintPK is deleted, outside any shared transaction.
        /// </summary>
        public bool DeleteAccountCompanyRow(int vintPK)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to delete the row
                blnRetValue = clsDALAccountCompany.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Every account and company link is removed, with no filter.
        /// </summary>
        public bool DeleteAccountCompanyRows()
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to delete the rows
                blnRetValue = clsDALAccountCompany.DeleteRows();
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// The link is validated before the insert. On failure nothing is written, false is
        /// returned, and the reasons are in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();
            // The validator adds its messages to rlsBLLMessage, which is passed by ref so the
            // caller keeps them.
            clsAccountCompanyValidate clsAccountCompanyValidate = new clsAccountCompanyValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage))
                {
                    // attempt to insert the row
                    blnRetValue = clsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// This is the same as the InsertRow overload above, but it joins the caller's open
        /// connection and transaction without opening, committing or closing them.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;
            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate clsAccountCompanyValidate = new clsAccountCompanyValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage))
                {
                    // attempt to insert the row
                    blnRetValue = clsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// The link is validated before the update. When validation fails, the stored row is left
        /// unchanged and the messages stay in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate clsAccountCompanyValidate = new clsAccountCompanyValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage))
                {
                    // attempt to update the row
                    blnRetValue = clsDALAccountCompany.UpdateRow(vdrAccountCompany);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// This is the same as the UpdateRow overload above, run inside the caller's connection and
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;
            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate clsAccountCompanyValidate = new clsAccountCompanyValidate();

            // catch any database exceptions
            try
            {
                // attempt to validate (this may insert some 'Required' items for the messaging
                if (clsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage))
                {
                    // attempt to update the row
                    blnRetValue = clsDALAccountCompany.UpdateRow(vdrAccountCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // return the failed validation
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// A key above zero updates the row and anything else inserts it, with the new key returned
        /// through rintPKRowJustInserted. Both calls go straight to the data layer from here.
        /// </summary>
        public bool SaveRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch any database exceptions
            try
            {
                // attempt to either insert or update this row
                if (vdrAccountCompany.lngPKAccountCompany > 0)
                {
                    // this is an update
                    blnRetValue = clsDALAccountCompany.UpdateRow(vdrAccountCompany);
                }
                else
                {
                    // this is an inserted
                    blnRetValue = clsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// The insert or update decision is the same as in the SaveRow overload above. The caller's
        /// connection and transaction are passed straight through, and the caller stays responsible
        /// for commit and rollback.
        /// </summary>
        public bool SaveRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch any database exceptions
            try
            {
                // attempt to either insert or update this row
                if (vdrAccountCompany.lngPKAccountCompany > 0)
                {
                    // this is an update
                    blnRetValue = clsDALAccountCompany.UpdateRow(vdrAccountCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // this is an inserted
                    blnRetValue = clsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Only the links whose account foreign key equals vintFK are loaded.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();
            
            // catch ay database exceptions
            try
            {
                // attempt to select the rows
                blnRetValue = clsDALAccountCompany.SelectByFKAccount(vintFK, ref rdtAccountCompany);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// Only the links whose company foreign key equals vintFK are loaded.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to select the rows
                blnRetValue = clsDALAccountCompany.SelectByFKCompany(vintFK, ref rdtAccountCompany);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// All links for one account are removed in a single call, outside any shared transaction.
        /// </summary>
        public bool DeleteRowsByFKAccount(int vintFK)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to delete the rows
                blnRetValue = clsDALAccountCompany.DeleteByFKAccount(vintFK);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
        /// <summary>
        /// All links for one company are removed in a single call, outside any shared transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // define return values
            bool blnRetValue = true;

            // build the class object
            clsDALAccountCompany clsDALAccountCompany = new clsDALAccountCompany();

            // catch ay database exceptions
            try
            {
                // attempt to delete the rows
                blnRetValue = clsDALAccountCompany.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                // there has been a sql database error
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                // there has been a normal error
                blnRetValue = false;
                throw exc;
            }
            // return value
            return blnRetValue;
        }
    }
}
