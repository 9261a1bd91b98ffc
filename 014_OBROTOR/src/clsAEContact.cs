/*
 * Wraps the AE contact data-access object in a business layer: each public method builds a fresh
 * DORVAVO.clsDALAEContact, forwards its arguments and returns the DAL's bool. Reads fill a typed
 * tblAEContactDataTable passed by ref, and deletes work by primary key, by one of two foreign
 * keys, or with no filter argument. InsertRow and UpdateRow run
 * clsAEContactValidate.ValidateAEContact first and reach the DAL only when it returns true, while
 * SaveRow picks update or insert from the row's key. Each write has a second overload that takes a
 * SqlConnection and SqlTransaction, so several writes can share one transaction the caller owns.
 * No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using GalneRen;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so every method is self-contained and an instance can be created just for
    /// one call.
    /// </summary>
    public class clsAEContact
    {
        /// <summary>
        /// Fills rdtAEContact with the row keyed by vintPK through the DAL SelectRow. The table
        /// goes by ref, so the DAL may replace it as well as fill it, and the bool comes straight
        /// from the DAL.
        /// </summary>
        public bool GetAEContactRow(int vintPK, ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetVal = true;
            // A new DAL object is made on every call, so nothing is shared between methods or
            // between calls.
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.SelectRow(vintPK, ref rdtAEContact);
            }//try
            catch (SqlException objSQLExc)
            {
                // Both catch blocks rethrow, so a SqlException or any other exception reaches the
                // caller as an exception and is never turned into a false return. A false result
                // therefore comes only from the DAL reporting no success.
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetAEContactRow
        /// <summary>
        /// Loads the DAL SelectRows result into rdtAEContact; no key or filter is passed, so the
        /// DAL alone decides which rows come back.
        /// </summary>
        public bool GetAEContactRows(ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.SelectRows(ref rdtAEContact);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetAEContactRows
        /// <summary>
        /// Deletes the one row keyed by vintPK through DeleteRow and returns the DAL's bool
        /// unchanged, including whatever it reports for a key that matches no row.
        /// </summary>
        public bool DeleteAEContactRow(int vintPK)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.DeleteRow(vintPK);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteAEContactRow
        /// <summary>
        /// Calls the DAL DeleteRows with no key or filter, so nothing in this layer narrows which
        /// rows it affects.
        /// </summary>
        public bool DeleteAEContactRows()
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.DeleteRows();
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteAEContactRows
        /// <summary>
        /// Validates and then inserts without a caller transaction. rlsBLLMessage goes to the
        /// validator by ref, and rintPKRowJustInserted goes to the DAL by ref, so any key the DAL
        /// writes there reaches the caller.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();
            clsAEContactValidate objAEContactValidate = new clsAEContactValidate();

            try
            {
                // Validation gates the write: when ValidateAEContact returns false, the DAL is
                // never called and the method returns false. A false result can therefore mean a
                // rejected row or a DAL failure.
                if (objAEContactValidate.ValidateAEContact(vdrAEContact, ref rlsBLLMessage)) {
                    blnRetVal = objDALAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted);
                }//if (objAEContactValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//InsertRow
        /// <summary>
        /// Works like the other InsertRow, but the insert runs on the caller's rcnn and rtrn.
        /// Nothing here opens, commits or rolls them back, so the caller settles the outcome of the
        /// whole unit of work.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();
            clsAEContactValidate objAEContactValidate = new clsAEContactValidate();

            try
            {
                if (objAEContactValidate.ValidateAEContact(vdrAEContact, ref rlsBLLMessage)) {
                    blnRetVal = objDALAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }//if (objAEContactValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//InsertRow
        /// <summary>
        /// Validates the row and then calls the DAL UpdateRow; if validation fails, no update is
        /// tried and false is returned.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();
            clsAEContactValidate objAEContactValidate = new clsAEContactValidate();

            try
            {
                if (objAEContactValidate.ValidateAEContact(vdrAEContact, ref rlsBLLMessage)) {
                    blnRetVal = objDALAEContact.UpdateRow(vdrAEContact);
                }//if (objAEContactValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//UpdateRow
        /// <summary>
        /// Transactional UpdateRow: validation is the same, and rcnn and rtrn pass by ref to the
        /// DAL, leaving commit or rollback to the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();
            clsAEContactValidate objAEContactValidate = new clsAEContactValidate();

            try
            {
                if (objAEContactValidate.ValidateAEContact(vdrAEContact, ref rlsBLLMessage)) {
                    blnRetVal = objDALAEContact.UpdateRow(vdrAEContact, ref rcnn, ref rtrn);
                }//if (objAEContactValidate
                else {
                    blnRetVal = false;
                }
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//UpdateRow
        /// <summary>
        /// Chooses the write from lngPKAEContact: a key above zero, such as 42, updates that row,
        /// while 0 or a negative key inserts. It calls the DAL directly rather than this class's
        /// InsertRow or UpdateRow, so ValidateAEContact is not run on this path.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact, 
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                if (vdrAEContact.lngPKAEContact > 0) {
                    blnRetVal = objDALAEContact.UpdateRow(vdrAEContact);
                }//if (vdrAEContact.lngPKAEContact
                else {
                    // Only this branch hands rintPKRowJustInserted to the DAL; on the update
                    // branch it keeps the value the caller passed in.
                    blnRetVal = objDALAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted);
                }//else
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//SaveRow
        /// <summary>
        /// Transactional SaveRow: it uses the same key test as above, and both DAL calls are
        /// enlisted in the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow vdrAEContact,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                if (vdrAEContact.lngPKAEContact > 0) {
                    blnRetVal = objDALAEContact.UpdateRow(vdrAEContact, ref rcnn, ref rtrn);
                }//if (vdrAEContact.lngPKAEContact
                else {
                    blnRetVal = objDALAEContact.InsertRow(vdrAEContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }//else
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//SaveRow
        /// <summary>
        /// Fills rdtAEContact with the DAL SelectByFKLUTitle result for the foreign key vintFK.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.SelectByFKLUTitle(vintFK, ref rdtAEContact);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetRowsByFKLUTitle
        /// <summary>
        /// Same as GetRowsByFKLUTitle, but filtered on the company foreign key through
        /// SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable rdtAEContact)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.SelectByFKCompany(vintFK, ref rdtAEContact);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//GetRowsByFKCompany
        /// <summary>
        /// Deletes by the LUTitle foreign key through DeleteByFKLUTitle. It takes no connection or
        /// transaction, so it can't join one that the caller started through this class.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.DeleteByFKLUTitle(vintFK);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteRowsByFKLUTitle
        /// <summary>
        /// Company foreign-key counterpart of DeleteRowsByFKLUTitle, and likewise outside any
        /// caller transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALAEContact objDALAEContact = new DORVAVO.clsDALAEContact();

            try
            {
                blnRetVal = objDALAEContact.DeleteByFKCompany(vintFK);
            }//try
            catch (SqlException objSQLExc)
            {
                blnRetVal = false;
                throw objSQLExc;
            }//catch (SqlException e)
            catch (Exception objExc)
            {
                blnRetVal = false;
                throw objExc;

            }//catch (Exception e)

            return blnRetVal;
        }//DeleteRowsByFKCompany

    }//public class clsAEContact
}//namespace BRASAVEL
