/*
 * Business-layer access to invoice items: every method creates a fresh clsDALInvoiceItem, forwards
 * its arguments and passes the DAL's boolean back. Inserts and updates first run
 * clsInvoiceItemValidate and reach the DAL only when it returns true, leaving its messages in the
 * caller's list. SaveRow picks update or insert from the primary key, and the overloads taking a
 * SqlConnection and SqlTransaction hand them through so several writes can share one transaction,
 * which nothing here commits or rolls back. Exceptions, SQL or otherwise, are rethrown to the
 * caller.
 */
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using System;

namespace OBROTOR
{
    public class clsInvoiceItem
    {
        #region Public Procedures
        /// <summary>
        /// Gives each listed column a zero, empty or false value and leaves lngPKInvoiceItem
        /// untouched; SaveRow later uses that key to choose between insert and update.
        /// </summary>
        public bool SetRowDefaults(ref dstInvoiceItem.tblInvoiceItemRow rdrInvoiceItem)
        {
            bool blnReturn = true;
            try
            {
                rdrInvoiceItem.lngFKInvoice = 0;
                rdrInvoiceItem.strName = "";
                rdrInvoiceItem.dblVATRate = 0;
                rdrInvoiceItem.dblRate = 0;
                rdrInvoiceItem.dblQuantity = 0;
                rdrInvoiceItem.dblAmount = 0;
                rdrInvoiceItem.lngenmAmountType = 0;
                rdrInvoiceItem.dblSubTotal = 0;
                rdrInvoiceItem.dblVAT = 0;
                rdrInvoiceItem.blnDiscountable = false;
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK; the result is the DAL's own
        /// boolean, unchanged.
        /// </summary>
        public bool GetInvoiceItemRow(int vintPK, ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.SelectRow(vintPK, ref rdtInvoiceItem);

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;


        }

        /// <summary>
        /// Unlike GetInvoiceItemRow and GetRowsByFKInvoice, passes no key or filter to the DAL.
        /// </summary>
        public bool GetInvoiceItemRows(ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.SelectRows(ref rdtInvoiceItem);

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;


        }

        /// <summary>
        /// Deletes by primary key; this has no connection or transaction overload, unlike InsertRow
        /// and UpdateRow.
        /// </summary>
        public bool DeleteInvoiceItemRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.DeleteRow(vintPK);

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;

        }

        /// <summary>
        /// Passes no key or filter to the DAL's DeleteRows, whereas DeleteInvoiceItemRow and
        /// DeleteRowsByFKInvoice narrow the delete by key.
        /// </summary>
        public bool DeleteInvoiceItemRows()
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.DeleteRows();

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;

        }



        /// <summary>
        /// Validation gates the write: if ValidateInvoiceItem returns false the DAL is never
        /// called, the method returns false and rintPKRowJustInserted keeps whatever value the
        /// caller passed in. On success the key argument is handed to the DAL's InsertRow by ref.
        /// </summary>
        public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();
            clsInvoiceItemValidate bllValidate = new clsInvoiceItemValidate();

            try
            {
                //validate
                if (bllValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage) == true)
                {
                    blnReturn = bllDAL.InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same gate as the other InsertRow, but the write uses the caller's connection and
        /// transaction; after a false result or an exception, rollback is left to the caller,
        /// because this method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();
            clsInvoiceItemValidate bllValidate = new clsInvoiceItemValidate();

            try
            {
                //validate
                if (bllValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage) == true)
                {
                    blnReturn = bllDAL.InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }



        /// <summary>
        /// Validates, then hands the row to the DAL's UpdateRow; on validation failure no database
        /// call is made and the messages in the list give the reasons.
        /// </summary>
        public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();
            clsInvoiceItemValidate bllValidate = new clsInvoiceItemValidate();

            try
            {

                if (bllValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage) == true)
                {
                    blnReturn = bllDAL.UpdateRow(vdrInvoiceItem);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow: same validation gate, with the caller's connection and
        /// transaction passed to the DAL by ref.
        /// </summary>
        public bool UpdateRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();
            clsInvoiceItemValidate bllValidate = new clsInvoiceItemValidate();

            try
            {

                if (bllValidate.ValidateInvoiceItem(vdrInvoiceItem, ref rlsBLLMessage) == true)
                {
                    blnReturn = bllDAL.UpdateRow(vdrInvoiceItem, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses the write from the key: lngPKInvoiceItem 42 goes to UpdateRow and
        /// rintPKRowJustInserted is left untouched, while 0 or any negative value goes to
        /// InsertRow. Both paths validate first, so callers need not validate separately.
        /// </summary>
        public bool SaveRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (vdrInvoiceItem.lngPKInvoiceItem > 0)
                {
                    blnReturn = UpdateRow(vdrInvoiceItem, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same choice as the other SaveRow, keeping the caller's connection and transaction on
        /// both branches so an insert or an update can join a wider transaction.
        /// </summary>
        public bool SaveRow(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                if (vdrInvoiceItem.lngPKInvoiceItem > 0)
                {
                    blnReturn = UpdateRow(vdrInvoiceItem, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrInvoiceItem, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }


        /// <summary>
        /// Fills the caller's table with the items whose invoice foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKInvoice(int vintFK, ref dstInvoiceItem.tblInvoiceItemDataTable rdtInvoiceItem)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.SelectByFKInvoice(vintFK, ref rdtInvoiceItem);

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;


        }

        /// <summary>
        /// Removes the items of one invoice by its foreign key; like the other deletes it runs
        /// without validation and takes no connection or transaction.
        /// </summary>
        public bool DeleteRowsByFKInvoice(int vintFK)
        {
            bool blnReturn = true;
            clsDALInvoiceItem bllDAL = new clsDALInvoiceItem();

            try
            {
                blnReturn = bllDAL.DeleteByFKInvoice(vintFK);

            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;

        }
        #endregion
    }
}
