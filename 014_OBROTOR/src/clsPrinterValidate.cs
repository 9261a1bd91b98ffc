/*
 * Validation hook for dstPrinter rows. ValidatePrinter takes a row and a message list, but its try
 * block runs no checks, so it returns true for any row and adds no messages.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using OBROTOR;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix;
using QPAYE1617;
using QPAYE1617.Datasets.Extended;
using QPAYE1617.Datasets.Standard;

namespace OBROTOR
{
    public class clsPrinterValidate
    {
        public bool ValidatePrinter(dstPrinter.tblPrinterRow vdrPrinter,
                                           ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowValidates = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnRowValidates = false;
                throw exc;
            }
            catch (Exception ec)
            {
                blnRowValidates = false;
                throw ec;
            }

            // This is reached only when nothing threw; both catches rethrow, so false is never
            // returned.
            return blnRowValidates;

        }
    }
}
