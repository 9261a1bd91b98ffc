/*
 * Decides whether an invoice item row is valid by looking only at the caller's message list, which
 * it reads but does not add to.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsInvoiceItemValidate
    {
        public bool ValidateInvoiceItem(dstInvoiceItem.tblInvoiceItemRow vdrInvoiceItem, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {
            bool fblnValidate = true;
            try
            {

                // A list holding one message, for example from an earlier check, gives false. An
                // empty list gives true.
                if (rlsBLLMessage.Count > 0) //return error messages.
                {
                    fblnValidate = false;
                }




            }
            catch (SqlException errSQL)
            {
                fblnValidate = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnValidate = false;
                throw (errGEN);
            }
            return fblnValidate;
        }
    }
}
