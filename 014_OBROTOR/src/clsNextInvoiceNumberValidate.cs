/*
 * Validation step for next-invoice-number rows whose try block holds no checks, so
 * ValidateNextInvoiceNumber returns true for every row and leaves the caller's message list
 * unchanged. It keeps the same row-plus-message-list signature as the other validators.
 */
using System;
using System.Collections.Generic;
using DraleRix.Classes;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsNextInvoiceNumberValidate
    {
        public bool ValidateNextInvoiceNumber(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
