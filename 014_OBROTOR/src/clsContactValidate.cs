/*
 * Provides a validation hook for contact rows. ValidateContact takes a typed contact row and a
 * caller-owned message list by reference, adds no messages of its own and returns true, and it
 * rethrows any exception raised inside it to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QPAYE1617;
using QUAVOLIX.Datasets;
using QUAVOLIX;

namespace OBROTOR
{
    public class clsContactValidate
    {
        public bool ValidateContact(QUAVOLIX.Datasets.Standard.dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }
    }
}
