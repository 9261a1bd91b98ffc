using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Fills stored-procedure parameters from a next-invoice-number row. The names must match the
    /// procedure's parameters.
    /// </summary>
    class clsDALNextInvoiceNumberParameter
    {
        /// <summary>
        /// Appends to rcmd's parameters, so it must run once per command.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Returned true unless an exception occurs.
            bool blnSuccessFlag = true;

            // Reading the typed columns happens inside the try.
            try
            {
                // Set the parameter collection before each use

                // Primary key will be auto-generated as a result of insert, do NOT insert it as a parameter
                // When performing an update, add primary key to collection
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only updates pass the key. Inserts let the database generate it.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngPKNextInvoiceNumber;
                }

                // Check for DBNULL and other error conditions

                // LNGFKCOMPANY can be null in DB so we will handle if null
                if (vdrNextInvoiceNumber.IsNull("lngFKCompany"))
                {
                    // A null company is sent as 0, so it cannot be told apart from a company key
                    // of 0.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngFKCompany;
                }

                // LNGNEXTINVOICENUMBER can be null in DB so we will handle if null
                if (vdrNextInvoiceNumber.IsNull("lngNextInvoiceNumber"))
                {
                    // A null next number is sent as 0.
                    rcmd.Parameters.Add("@lngNextInvoiceNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // A non-null value is passed through unchanged.
                    rcmd.Parameters.Add("@lngNextInvoiceNumber", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngNextInvoiceNumber;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                // Rethrown to the caller.
                blnSuccessFlag = false;
                throw ex;
            }
            // Returns true whenever the method completes.
            return blnSuccessFlag;
        }
    }
}
