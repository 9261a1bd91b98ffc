/*
 * Wraps DORVAVO.clsDALContact calls for rows of the typed tblContact table. Every method creates
 * its own DAL object, forwards the call and hands back the DAL's bool, so no state is kept between
 * calls. The insert and update methods run clsContactValidate.ValidateContact first and reach the
 * DAL only when it returns true. SaveRow picks update or insert from lngPKContact and goes through
 * those validating methods. Overloads that take a SqlConnection and SqlTransaction pass the
 * caller's pair straight to the DAL, so several writes can share one transaction. Exceptions are
 * rethrown, not turned into a false result.
 */
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsContact
    {


        /// <summary>
        /// Puts a fixed starting value in every listed column of a row before the caller fills it
        /// in: empty strings for text, zero for the numeric columns, false for flags and
        /// zero-length byte arrays for both image columns. lngPKContact is not touched, so the key
        /// that SaveRow later inspects keeps whatever value the row already had. The row is
        /// modified in place, and the caller sees the changes through its own reference.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstContact.tblContactRow rdrContact)
        {

            bool blnRtn = true;

            try
            {             
                rdrContact.lngFKLUTitle = 0;
                rdrContact.strSurname = "";
                rdrContact.strForename = "";
                rdrContact.strEmail = "";
                rdrContact.strEmailType = "";
                rdrContact.blnEmailPreferred = false;
                rdrContact.strTelephoneNumber = "";
                rdrContact.blnTelephoneMobile = false;
                rdrContact.strTelephoneType = "";
                rdrContact.blnTelephonePreferred = false;
                rdrContact.strTelephoneExtension = "";
                rdrContact.strFaxNumber = "";
                rdrContact.blnFaxMobile = false;
                rdrContact.strFaxType = "";
                rdrContact.blnFaxPreferred = false;
                rdrContact.strFaxExtension = "";
                rdrContact.blnBureau = false;
                rdrContact.strCompanyName = "";
                rdrContact.strBacsNo = "";
                rdrContact.strAddress1 = "";
                rdrContact.strAddress2 = "";
                rdrContact.strAddress3 = "";
                rdrContact.strAddress4 = "";
                rdrContact.strPostcode = "";
                rdrContact.strCountry = "";
                rdrContact.strLogoLocation = "";
                rdrContact.strWebsite = "";
                rdrContact.strWorkTimes = "";
                rdrContact.strSignature = "";
                rdrContact.strFooter = "";
                // The logo gets an empty array rather than null, so the column holds a real byte[]
                // of length 0; imgInvoiceLogo below is set the same way.
                rdrContact.imgLogo = new byte[0];
                rdrContact.strEmailSubject = "";
                rdrContact.strEmailMessage = "";
                rdrContact.strCompanyEmailSubject = "";
                rdrContact.strCompanyEmailMessage = "";
                rdrContact.strInvoicePrefix = "";
                rdrContact.strInvoiceSuffix = "";
                // The invoice number seed starts at zero, the same as the two foreign key columns
                // lngFKLUTitle and lngFKPriceList.
                rdrContact.lngInvoiceNumberSeed = 0;
                rdrContact.strCompaniesHouseNumber = "";
                rdrContact.strVATNo = "";
                rdrContact.strInvoicePaymentMessage = "";
                rdrContact.strInvoiceFooter = "";
                rdrContact.lngFKPriceList = 0;
                rdrContact.strInvoiceLogoLocation = "";
                rdrContact.imgInvoiceLogo = new byte[0];

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                // The caught exception goes back to the caller, so a failed assignment never
                // reaches the return statement below.
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // Nothing in the try block sets blnRtn to false, so this method returns true whenever
            // it returns at all.
            return blnRtn;

        }

        /// <summary>
        /// Reads the contact with key vintPK into the caller's table. The table is passed by
        /// reference, so the DAL may fill it or replace it. The bool is whatever
        /// clsDALContact.SelectRow reports.
        /// </summary>
        public bool GetContactRow(int vintPK, ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                // The DAL result becomes this method's result unchanged; a SqlException from the
                // query propagates through the catch blocks below.
                blnRtn = dalContact.SelectRow(vintPK, ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Same pattern as GetContactRow, but with no key, so the selection is left entirely to
        /// clsDALContact.SelectRows.
        /// </summary>
        public bool GetContactRows(ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.SelectRows(ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Deletes by primary key without validation or existence checks here; any such rule lives
        /// in clsDALContact.DeleteRow.
        /// </summary>
        public bool DeleteContactRow(int vintPK)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.DeleteRow(vintPK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Takes no filter at all and calls clsDALContact.DeleteRows directly, with no validation
        /// step before it.
        /// </summary>
        public bool DeleteContactRows()
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.DeleteRows();

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Validates the row, then inserts it through the DAL. When validation fails, the DAL is
        /// not called, the method returns false and rintPKRowJustInserted keeps the value the
        /// caller passed in. On success, the DAL can write the new key back through that ref
        /// parameter.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {

                // rlsBLLMessage goes to the validator by reference, so any messages it adds are
                // visible to the caller after this method returns.
                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage))
                {

                    blnRtn = dalContact.InsertRow(vdrContact, ref rintPKRowJustInserted);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional form of InsertRow. The caller's open connection and transaction go to the
        /// DAL unchanged, and this method neither commits nor rolls back rtrn, so the caller
        /// decides the outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {

                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage))
                {

                    // The insert runs on rcnn inside rtrn rather than on a connection of the DAL's
                    // own.
                    blnRtn = dalContact.InsertRow(vdrContact, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Updates the contact that the row itself identifies; there is no separate key parameter,
        /// so the row must already carry its primary key. A row that fails ValidateContact never
        /// reaches the DAL, and the method returns false.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {

                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage))
                {

                    blnRtn = dalContact.UpdateRow(vdrContact);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional form of UpdateRow. Validation is the same, and rcnn and rtrn go to the DAL
        /// untouched, with commit or rollback left to the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            clsContactValidate clsContactValidate = new clsContactValidate();

            try
            {

                if (clsContactValidate.ValidateContact(vdrContact, ref rlsBLLMessage))
                {

                    blnRtn = dalContact.UpdateRow(vdrContact, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRtn = false;
                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Chooses update or insert from the row's key, and delegates to this class's own UpdateRow
        /// or InsertRow, so validation runs inside whichever one is called. For example,
        /// lngPKContact 42 calls UpdateRow, while 0 or -1 calls InsertRow and may receive the new
        /// key in rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRtn = true;

            try
            {

                // Only a key above zero counts as an existing row; zero and negative values both
                // fall through to the insert branch.
                if (vdrContact.lngPKContact > 0)
                {

                    blnRtn = UpdateRow(vdrContact, ref rlsBLLMessage);

                }
                else
                {

                    blnRtn = InsertRow(vdrContact, ref rintPKRowJustInserted, ref rlsBLLMessage);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Transactional form of SaveRow. It uses the same key rule and passes rcnn and rtrn to the
        /// transactional UpdateRow or InsertRow, so both branches write inside the caller's
        /// transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRtn = true;

            try
            {

                if (vdrContact.lngPKContact > 0)
                {

                    blnRtn = UpdateRow(vdrContact, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }
                else
                {

                    blnRtn = InsertRow(vdrContact, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Fetches contacts whose title foreign key equals vintFK into the caller's table, using
        /// clsDALContact.SelectByFKLUTitle.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.SelectByFKLUTitle(vintFK, ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Same pattern as GetRowsByFKLUTitle, filtered on the price list foreign key through
        /// clsDALContact.SelectByFKPriceList.
        /// </summary>
        public bool GetRowsByFKPriceList(int vintFK, ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.SelectByFKPriceList(vintFK, ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Deletes every contact the DAL matches on the title foreign key vintFK, with no
        /// validation before the call.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.DeleteByFKLUTitle(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// Deletes the contacts matched on the price list foreign key, through
        /// clsDALContact.DeleteByFKPriceList.
        /// </summary>
        public bool DeleteRowsByFKPriceList(int vintFK)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.DeleteByFKPriceList(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Loads the rows selected by clsDALContact.SelectContactBureaus into the caller's table;
        /// any filtering on blnBureau happens in the DAL.
        /// </summary>
        public bool GetContactBureauRows(ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.SelectContactBureaus(ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

        /// <summary>
        /// Passes the company name, surname and forename through unchanged to the DAL search. Any
        /// trimming, wildcard or empty-string handling is up to
        /// SelectContactBureausByCompanyNameandEmployeeName.
        /// </summary>
        public bool GetContactBureausByCompanyNameandEmployeeName(string strCompanyName, string strSurname, string strForename, ref DORVAVO.Datasets.Standard.dstContact.tblContactDataTable rdtContact)
        {

            bool blnRtn = true;

            DORVAVO.clsDALContact dalContact = new DORVAVO.clsDALContact();

            try
            {

                blnRtn = dalContact.SelectContactBureausByCompanyNameandEmployeeName(strCompanyName, strSurname, strForename, ref rdtContact);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;

        }

    }

}
