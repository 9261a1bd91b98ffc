/*
 * Gives portal account rows a validation entry point: ValidatePortalAccount returns true whatever
 * row it receives, null included, and leaves the message list as passed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsPortalAccountValidate
    {
        public bool ValidatePortalAccount(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  /*Validation*/

            try
            {
                // Nothing clears the flag before this point, so this return always yields true.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
