/*
 * Wraps clsDALCompanyLink for rows that link one company to another. Each public method creates a
 * fresh data-layer object, forwards its arguments and returns that call's bool, and the class
 * keeps no state between calls. Insert and update first pass the row through
 * clsCompanyLinkValidate, which can add entries to rlsBLLMessage and stop the write. SaveRow
 * instead picks update or insert from the primary key and calls the data layer directly. Each
 * write also has an overload that takes a caller's SqlConnection and SqlTransaction, so several
 * writes can share one transaction that the caller commits or rolls back.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using static DORVAVO.Datasets.Standard.dstCompanyLink;

namespace BRASAVEL
{
    public class clsCompanyLink
    {

        /// <summary>
        /// Gives a company its default link row, whose source and target are both vintPKCompany,
        /// written inside the caller's transaction. For company 42 the row holds lngFKCompany = 42
        /// and lngFKCompanyLinkedTo = 42. The result is the validated insert's result, so false
        /// means either validation rejected the row, with the reasons in rlsBLLMessage, or the data
        /// layer reported failure.
        /// </summary>
        public bool CreateCompanyLinkDefaultRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnTransactionSucceeded = true;
            // A separate instance performs the insert; the class has no fields, so this gives the
            // same behaviour as calling InsertRow on this.
            clsCompanyLink CompanyLinkBLL = new clsCompanyLink();
            tblCompanyLinkDataTable tblCompanyLink = new tblCompanyLinkDataTable();
            tblCompanyLinkRow rdrCompanyLink;
            Int32 intLinkedTo = 0; //Not needed here
            try
            {
                // NewRow gives a detached row with the table's typed columns; it is never added to
                // tblCompanyLink, only handed to the insert.
                rdrCompanyLink = (tblCompanyLinkRow)tblCompanyLink.NewRow();
                rdrCompanyLink.lngFKCompany = vintPKCompany;
                rdrCompanyLink.lngFKCompanyLinkedTo = vintPKCompany;

                blnTransactionSucceeded =     // the same company
                  CompanyLinkBLL.InsertRow(rdrCompanyLink, ref intLinkedTo, ref rlsBLLMessage
                         , ref rcnn, ref rtrnCompany);
            }
            catch (SqlException sqlExc)
            {
                // Exceptions are rethrown rather than turned into a false return, so callers see
                // false only when validation or the data layer refuses. The same pattern repeats
                // in every method below.
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            finally
            {

            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table; what the table holds
        /// afterwards, and whether a missing key gives false, is decided by
        /// clsDALCompanyLink.SelectRow.
        /// </summary>
        public bool GetCompanyLinkRow(int vintPK, ref tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.SelectRow(vintPK, ref rdtCompanyLink);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Fills rdtCompanyLink with whatever SelectRows returns; this layer adds no filter.
        /// </summary>
        public bool GetCompanyLinkRows(ref tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.SelectRows(ref rdtCompanyLink);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Deletes by primary key with no validation. It runs outside any caller transaction,
        /// because no connection or transaction is passed.
        /// </summary>
        public bool DeleteCompanyLinkRow(int vintPK)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.DeleteRow(vintPK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Removes the rows DeleteRows targets; no key or filter is given here, and there is no
        /// transactional overload.
        /// </summary>
        public bool DeleteCompanyLinkRows()
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.DeleteRows();
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        //Insertdatarow->tblCompanyLinkRow
        public bool InsertRow(tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            clsCompanyLinkValidate companyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                // Validation runs before any database work. If it fails, nothing is written, the
                // method returns false and rlsBLLMessage holds what the validator added. On
                // success, rintPKRowJustInserted receives the key the data layer reports for the
                // new row.
                if (companyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Behaves like the overload above, but the insert runs on rcnn within rtrn. This method
        /// neither commits nor rolls back, so after a false or an exception the caller must end the
        /// transaction.
        /// </summary>
        public bool InsertRow(tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            clsCompanyLinkValidate companyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                if (companyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Validates the row, then hands it to clsDALCompanyLink.UpdateRow; a rejected row returns
        /// false, with its messages in rlsBLLMessage, and nothing is written.
        /// </summary>
        public bool UpdateRow(tblCompanyLinkRow vdrCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            clsCompanyLinkValidate CompanyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                if (CompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalCompanyLink.UpdateRow(vdrCompanyLink);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Transactional form of UpdateRow: the same validation gate, with the write sent through
        /// the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(tblCompanyLinkRow vdrCompanyLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            clsCompanyLinkValidate CompanyLinkValidate = new clsCompanyLinkValidate();
            try
            {
                if (CompanyLinkValidate.ValidateCompanyLink(vdrCompanyLink, ref rlsBLLMessage))
                {
                    blnTransactionSucceeded = dalCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = false;
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// The key chooses the write. A lngPKCompanyLink of 15 means an existing row and an update;
        /// 0 or a negative value means an insert, and rintPKRowJustInserted receives the new key.
        /// No clsCompanyLinkValidate check runs on this path, so rlsBLLMessage is never passed on
        /// and stays as the caller gave it.
        /// </summary>
        public bool SaveRow(tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                if (vdrCompanyLink.lngPKCompanyLink > 0)
                {
                    blnTransactionSucceeded = dalCompanyLink.UpdateRow(vdrCompanyLink);
                }
                else
                {
                    blnTransactionSucceeded = dalCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Transactional SaveRow: the same key test, with writes going through rcnn and rtrn and,
        /// again, no validation.
        /// </summary>
        public bool SaveRow(tblCompanyLinkRow vdrCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                if (vdrCompanyLink.lngPKCompanyLink > 0)
                {
                    blnTransactionSucceeded = dalCompanyLink.UpdateRow(vdrCompanyLink, ref rcnn, ref rtrn);
                }
                else
                {
                    blnTransactionSucceeded = dalCompanyLink.InsertRow(vdrCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Forwards vintFK to SelectByFKCompany and returns its rows in rdtCompanyLink.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.SelectByFKCompany(vintFK, ref rdtCompanyLink);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Forwards vintFK to SelectByFKCompanyLinkedTo; it mirrors GetRowsByFKCompany for the
        /// other foreign-key column.
        /// </summary>
        public bool GetRowsByFKCompanyLinkedTo(int vintFK, ref tblCompanyLinkDataTable rdtCompanyLink)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.SelectByFKCompanyLinkedTo(vintFK, ref rdtCompanyLink);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }

        /// <summary>
        /// Deletes through DeleteByFKCompany, with no validation or caller transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }
        /// <summary>
        /// Deletes through DeleteByFKCompanyLinkedTo, with no validation or caller transaction.
        /// </summary>
        public bool DeleteRowsByFKCompanyLinkedTo(int vintFK)
        {
            bool blnTransactionSucceeded = true;
            clsDALCompanyLink dalCompanyLink = new clsDALCompanyLink();
            try
            {
                blnTransactionSucceeded = dalCompanyLink.DeleteByFKCompanyLinkedTo(vintFK);
            }
            catch (SqlException sqlExc)
            {
                blnTransactionSucceeded = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                blnTransactionSucceeded = false;
                throw exc;
            }
            return blnTransactionSucceeded;
        }


    }
}
