/*
 * Validation step for one IRRemittanceExcludeCT dataset row, taking the row plus the caller's
 * message list by reference. With no statements in the try block no catch can run, the list is
 * left as it was, and the method returns true.
 */
using QUAVOLIX.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsIRRemittanceExcludeCTValidate
    {
        // validateIRRemittanceExcludeCT
        public bool ValidateIRRemittanceExcludeCT(dstIRRemittanceExcludeCT.tblIRRemittanceExcludeCTRow vdrIRRemittanceExcludeCT,
                ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This starting value is the only one that reaches the return below.
            bool validateIRRemittanceExcludeCT = true;
            try
            {
                // Recommended that you do not set/change values in validateIRRemittanceExcludeCT();
            }
            catch (SqlException sqlEx)
            {
                validateIRRemittanceExcludeCT = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                validateIRRemittanceExcludeCT = false;
                throw ex;
            }

            return validateIRRemittanceExcludeCT;
        } // end bool ValidateIRRemittanceExcludeCT
    }  // end class
} // end namespace
