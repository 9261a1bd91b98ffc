/*
 * Validates a pay-absence row before it is written; the try block performs no checks, so the
 * method returns true for every row, adds nothing to rlsBLLMessage, and its catch blocks only
 * rethrow.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPayAbsenceTableAdapters;

namespace OBROTOR
{
    public class clsPayAbsenceValidate
    {
        public bool ValidatePayAbsence(QUAVOLIX.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            try
            {
                // no validation
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
