using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
    /// <summary>
    /// ValidatePensionExportGroup class is created to validate all datarows from the table tblPensionExportGroup.
    /// </summary>
    public class clsPensionExportGroupValidate
    {
        /// <summary>
        /// The try block holds no checks, so every row passes with a true result and the message
        /// list is left as it was.
        /// </summary>
        public bool ValidatePensionExportGroup(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }

            catch (SqlException Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            catch (Exception Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            return blnSuccess;
        }
    } // end of class clsPensionExportGroupValidate
} // end of namespace BRASAVEL
