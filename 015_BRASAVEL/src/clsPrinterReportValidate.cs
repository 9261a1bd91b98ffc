/*
 * Exposes a validation entry point for one printer report row that returns a success flag.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace BRASAVEL
{
    using DORVAVO.Datasets.Standard;

    public class clsPrinterReportValidate
    {
        public bool ValidatePrinterReport(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool _Success = true;

            // With an empty try block nothing can throw, so the method returns true for any input.
            try
            {
            }
            catch (SqlException e)
            {
                _Success = false;
                throw e;
            }
            catch (Exception e)
            {
                _Success = false;
                throw e;
            }

            return _Success;
        }
    }
}
