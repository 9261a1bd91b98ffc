/*
 * Checks a general ledger row, returning whether it may be written and reporting problems through
 * the caller's message list; the try block runs no checks, so every call returns true and leaves
 * the list unchanged.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using System.Xml.Serialization;
using System.Collections.Generic;
using Newtonsoft.Json;
using DraleRix.Resources;
using DraleRix.Objects;
using QUAVOLIX.Datasets.DataConstraints;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsGeneralLedgerValidate
    {
        public bool ValidateGeneralLedger(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturnValue = true;

            // Call validators
            try
            {
            }
            catch (SqlException SQLExceptionError)
            {
                // Any SqlException is rethrown to the caller instead of becoming a false return.
                blnReturnValue = false;
                throw SQLExceptionError;
            }
            catch (Exception ExceptionError)
            {
                blnReturnValue = false;
                throw ExceptionError;
            }

            // Return record status
            return blnReturnValue;

        }


    }
}
