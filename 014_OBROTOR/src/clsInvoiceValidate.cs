/*
 * Checks invoice rows before they are written, and checks the inputs of an invoice status change.
 * Each problem adds a Critical clsBLLMessage to the caller's list and makes the method return
 * false. Number uniqueness is checked by looking up the number through clsInvoice and comparing
 * the match's key and status with the row being saved.
 */
using DORVAVO.Datasets.Standard;
using GalneRen.Generic.Constants;
using System;
using System.Collections.Generic;

namespace BRASAVEL
{
    public class clsInvoiceValidate
    {
        public bool ValidateInvoice(dstInvoice.tblInvoiceRow vdrInvoice, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsInvoice cInvo = new clsInvoice();
            dstInvoice.tblInvoiceDataTable dtInvoice = new dstInvoice.tblInvoiceDataTable();
            try
            {
                // An empty or null number passes only on a Cancelled invoice; any other status
                // gets the "must be provided" message.
                if (vdrInvoice.strInvoiceNumber != "" && vdrInvoice.strInvoiceNumber != null)
                {
                    // A lookup that finds nothing leaves the result true, and only the first
                    // returned row is compared. Example: if row 7 saves number "A1", a match on
                    // row 7 passes, a Cancelled row 9 passes, and any other row 9 fails.
                    if (cInvo.GetInvoiceByInvoiceNumber(vdrInvoice.strInvoiceNumber, ref dtInvoice) == true)
                    {
                        dstInvoice.tblInvoiceRow dr = (dstInvoice.tblInvoiceRow)dtInvoice.Rows[0];
                        // Matching its own key allows an existing invoice to be re-saved with an
                        // unchanged number. A match on a Cancelled invoice frees the number for
                        // reuse.
                        if (dr.lngPKInvoice == vdrInvoice.lngPKInvoice) { blnResult = true; }
                        else { if (dr.lngenmStatus == ((long)(GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled))) { blnResult = true; } else { blnResult = false; rlsBLLMessage.Add(new clsBLLMessage("Invoice Number (" + vdrInvoice.strInvoiceNumber + ") already exists.", clsEnum.enmMessageType.Critical)); } }
                    }
                }
                else if (vdrInvoice.lngenmStatus != ((long)GalneRen.Invoicing.Enums.InvoiceStatus.Cancelled)) { blnResult = false; rlsBLLMessage.Add(new clsBLLMessage("An invoice number must be provided.", clsEnum.enmMessageType.Critical)); }
                // Any message already in the list, including ones the caller added before this
                // call, turns the result false.
                if (rlsBLLMessage.Count > 0) { blnResult = false; }

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }

        /// <summary>
        /// All three checks run even after an earlier one fails, so the caller gets every message
        /// at once, and the additions land in the caller's own list object. A date equal to or
        /// before the default column value counts as not provided.
        /// </summary>
        internal bool ValidateInvoiceStatusChange(int vlngFKInvoice, int vlngFKUser, DateTime vdtmAction, List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            try
            {
                if (vlngFKInvoice <= 0) { rlsBLLMessage.Add(new clsBLLMessage("No invoice has been specified.", clsEnum.enmMessageType.Critical)); blnResult = false; }
                if (vlngFKUser <= 0) { rlsBLLMessage.Add(new clsBLLMessage("No user has been specified.", clsEnum.enmMessageType.Critical)); blnResult = false; }
                if (vdtmAction <= clsDefaultColumnValues.dtm_DEFAULT_VALUE) { rlsBLLMessage.Add(new clsBLLMessage("A valid date of action has not been provided.", clsEnum.enmMessageType.Critical)); blnResult = false; }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnResult;
        }
    }
}
