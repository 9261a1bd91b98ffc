/*
 * Takes a printer row and the caller's message list but reads neither argument. No messages are
 * added, and true is returned for every row, so this validator never fails a combined check on its
 * own.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Printer validation rules
    /// </summary>
    public class clsPrinterValidate
    {
        /// <summary>
        /// Validate printer
        /// </summary>
        /// <param name="vdrPrinter"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidatePrinter(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
